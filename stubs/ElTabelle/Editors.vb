' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' the cell editors. An editor says how a cell's value shows as text, how typed text becomes a
' value, and whether the cell is edited in a text box, a combo box, by a click or not at all.
Imports System.Globalization

Namespace Editors

    Public MustInherit Class CellEditor
        Implements ICloneable

        ''' <summary>The control the sheet edits this editor's cell with, while it does.</summary>
        Friend EditControl As Control

        Public Overridable Function Clone() As Object Implements ICloneable.Clone
            Dim c As CellEditor = DirectCast(MemberwiseClone(), CellEditor)
            c.EditControl = Nothing
            Return c
        End Function

        Friend Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value)
        End Function

        ''' <summary>Empty text is no value.</summary>
        Friend Overridable Function ParseText(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Return text
        End Function

        ''' <summary>The text the sheet shows; labels and buttons show their own.</summary>
        Friend Overridable Function DisplayText(value As Object) As String
            Return FormatValue(value)
        End Function

        Friend Overridable ReadOnly Property EditsText As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class TextEditor
        Inherits CellEditor
        Public Property MultiLine As Boolean
        Public Property [ReadOnly] As Boolean
        Public Property LengthAsByte As Boolean
        Public Property WordWrap As Boolean

        Friend Overrides ReadOnly Property EditsText As Boolean
            Get
                Return Not [ReadOnly]
            End Get
        End Property
    End Class

    ''' <summary>How a number editor shows its value: a .NET number format and the texts around it.</summary>
    Public Class NumberFormat
        Public Property Digit As String = ""
        Public Property PositivePrefix As String = ""
        Public Property PositiveSuffix As String = ""
        Public Property NegativePrefix As String = "-"
        Public Property NegativeSuffix As String = ""
        Friend Function Clone() As NumberFormat
            Return DirectCast(MemberwiseClone(), NumberFormat)
        End Function
    End Class

    Public Class NumberEditor
        Inherits CellEditor
        Public Property DisplayFormat As New NumberFormat()
        Public Property CurrencySymbol As String = ""
        Private m_selStart As Integer
        Private m_selLength As Integer

        Public Property SelectionStart As Integer
            Get
                If TypeOf EditControl Is TextBox Then Return DirectCast(EditControl, TextBox).SelectionStart
                Return m_selStart
            End Get
            Set(value As Integer)
                m_selStart = value
                If TypeOf EditControl Is TextBox Then DirectCast(EditControl, TextBox).SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                If TypeOf EditControl Is TextBox Then Return DirectCast(EditControl, TextBox).SelectionLength
                Return m_selLength
            End Get
            Set(value As Integer)
                m_selLength = value
                If TypeOf EditControl Is TextBox Then DirectCast(EditControl, TextBox).SelectionLength = value
            End Set
        End Property

        Public Overrides Function Clone() As Object
            Dim c As NumberEditor = DirectCast(MyBase.Clone(), NumberEditor)
            c.DisplayFormat = DisplayFormat.Clone()
            Return c
        End Function

        Private Function symbol(s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            Dim cur As String = If(String.IsNullOrEmpty(CurrencySymbol), NumberFormatInfo.CurrentInfo.CurrencySymbol, CurrencySymbol)
            Return s.Replace("$", cur)
        End Function

        Friend Overrides Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim d As Decimal
            If Not Decimal.TryParse(Convert.ToString(value), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return Convert.ToString(value)
            Dim f As NumberFormat = DisplayFormat
            Dim body As String = Math.Abs(d).ToString(f.Digit)
            If d < 0 Then Return symbol(f.NegativePrefix) & body & symbol(f.NegativeSuffix)
            Return symbol(f.PositivePrefix) & body & symbol(f.PositiveSuffix)
        End Function

        ''' <summary>Text that is no number gives no value.</summary>
        Friend Overrides Function ParseText(text As String) As Object
            If String.IsNullOrEmpty(text) Then Return Nothing
            Dim t As String = text.Trim()
            Dim negative As Boolean = False
            Dim f As NumberFormat = DisplayFormat
            For Each affix As String In {f.NegativePrefix, f.NegativeSuffix}
                Dim a As String = symbol(affix)
                If a.Trim().Length > 0 AndAlso t.Contains(a.Trim()) AndAlso a.Trim() <> "-" Then
                    t = t.Replace(a.Trim(), "")
                    negative = True
                End If
            Next
            For Each affix As String In {f.PositivePrefix, f.PositiveSuffix}
                Dim a As String = symbol(affix).Trim()
                If a.Length > 0 Then t = t.Replace(a, "")
            Next
            Dim d As Decimal
            If Not Decimal.TryParse(t.Trim(), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return Nothing
            Return If(negative, -Math.Abs(d), d)
        End Function

        Friend Overrides ReadOnly Property EditsText As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A list to choose from; the value is the index of the item chosen, or typed text when Editable.</summary>
    Public Class ComboBoxEditor
        Inherits CellEditor
        Public Property Items As New ArrayList()
        Public Property Editable As Boolean = True

        Public Overrides Function Clone() As Object
            Dim c As ComboBoxEditor = DirectCast(MyBase.Clone(), ComboBoxEditor)
            c.Items = DirectCast(Items.Clone(), ArrayList)
            Return c
        End Function

        Friend Overrides Function FormatValue(value As Object) As String
            If value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso IsNumeric(value) Then
                Dim i As Integer = CInt(value)
                If i >= 0 AndAlso i < Items.Count Then Return Convert.ToString(Items(i))
            End If
            Return MyBase.FormatValue(value)
        End Function

        Friend Overrides Function ParseText(text As String) As Object
            For i As Integer = 0 To Items.Count - 1
                If Convert.ToString(Items(i)) = text Then Return i
            Next
            Return MyBase.ParseText(text)
        End Function

        Friend Overrides ReadOnly Property EditsText As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A check box; a click turns the value between 1 and 0.</summary>
    Public Class CheckBoxEditor
        Inherits CellEditor
        Public Property Text As String = ""
        Public Property WordWrap As Boolean
    End Class

    ''' <summary>A button; a click raises the sheet's CellNotify with ButtonClick.</summary>
    Public Class ButtonEditor
        Inherits CellEditor
        Public Property Text As String = ""
        Public Property ForeColor As Color = Color.Empty
        Public Property Image As Image
        Public Property WordWrap As Boolean
        Friend Overrides Function DisplayText(value As Object) As String
            Return Text
        End Function
    End Class

    ''' <summary>A fixed text.</summary>
    Public Class LabelEditor
        Inherits CellEditor
        Public Property Text As String = ""
        Public Property WordWrap As Boolean
        Friend Overrides Function DisplayText(value As Object) As String
            Return Text
        End Function
    End Class

    ''' <summary>An editor that draws its cell itself.</summary>
    Public Class CustomEditor
        Inherits CellEditor

        ''' <summary>Called when an edit of the cell ends.</summary>
        Protected Overridable Sub Terminate(cellPackage As CellPackage, embeddedControl As Control, canceled As Boolean)
        End Sub

        ''' <summary>Draws the cell's content; the sheet has painted its background and borders.</summary>
        Protected Overridable Sub Draw(g As Graphics, rectangle As Rectangle, cellPackage As CellPackage)
        End Sub

        Friend Sub DoDraw(g As Graphics, rectangle As Rectangle, cellPackage As CellPackage)
            Draw(g, rectangle, cellPackage)
        End Sub

        Friend Sub DoTerminate(cellPackage As CellPackage, canceled As Boolean)
            Terminate(cellPackage, Nothing, canceled)
        End Sub
    End Class

End Namespace
