' A stand-in for the GrapeCity ElTabelle grid, written from its callers:
' SheetData, a sheet's layout as each form's .resx holds it ("sht_X.Data"), with its TypeConverter.
' The string: fields split by '|'; the first is the row count, each further one a column
' "caption:width" (split at the last ':'; no width gives 80), or "caption:width:check" / "caption:width:button"
' for a check-box or button column. An empty string has no columns.
Imports System.ComponentModel
Imports System.Globalization

<TypeConverter(GetType(SheetDataConverter)), Serializable>
Public Class SheetData
    Friend Const DefaultColumnWidth As Integer = 80
    Friend Property MaxRows As Integer
    Friend ReadOnly Property Captions As New List(Of String)
    Friend ReadOnly Property Widths As New List(Of Integer)
    Friend ReadOnly Property Editors As New List(Of Editors.CellEditor)

    Friend Shared Function Parse(s As String) As SheetData
        Dim d As New SheetData()
        If String.IsNullOrEmpty(s) Then Return d
        Dim fields() As String = s.Split("|"c)
        Dim rows As Integer
        Integer.TryParse(fields(0).Trim(), rows)
        d.MaxRows = Math.Max(0, rows)
        For i As Integer = 1 To fields.Length - 1
            Dim f As String = fields(i)
            Dim ed As Editors.CellEditor = Nothing
            If f.EndsWith(":check") Then ed = New Editors.CheckBoxEditor()
            If f.EndsWith(":button") Then ed = New Editors.ButtonEditor()
            If ed IsNot Nothing Then f = f.Substring(0, f.LastIndexOf(":"c))
            d.Editors.Add(ed)
            Dim k As Integer = f.LastIndexOf(":"c)
            Dim w As Integer
            If k >= 0 AndAlso Integer.TryParse(f.Substring(k + 1).Trim(), w) Then
                d.Captions.Add(f.Substring(0, k))
                d.Widths.Add(w)
            Else
                d.Captions.Add(f)
                d.Widths.Add(DefaultColumnWidth)
            End If
        Next
        Return d
    End Function
End Class

Public Class SheetDataConverter
    Inherits TypeConverter

    Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
        Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
        If TypeOf value Is String Then Return SheetData.Parse(CStr(value))
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
End Class
