Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common.ElTabelle

''' <summary>
''' シート（ElTabelle）の共通処理。実際の処理は TELVOTOR.LanriVik.Common.ElTabelle に任せる。
''' </summary>
Public NotInheritable Class ElCommon

    ''' <summary>
    ''' シートを初期化する（行を空にする）
    ''' </summary>
    Public Shared Sub Initialize(ByVal s As Sheet)
        ' Only the row count is set to zero here; columns are not changed.
        s.MaxRows = 0
    End Sub

    ''' <summary>
    ''' シートのセル、行のサイズを内容に合わせる。内容の無い列（開く・削除など）も題目が一行で読める幅にする。
    ''' </summary>
    Public Shared Sub AutoResize(ByVal s As Sheet, Optional ByVal colMargin As Integer = 0, Optional ByVal rowMargin As Integer = 0)
        ' The shared resizer fits the cells to their contents first. The loop below can only widen
        ' columns, never narrow them.
        SheetResizer.Resize(s, colMargin, rowMargin)
        ' Without a column header row there is no caption to measure.
        If s.ColumnHeaders.MaxRows = 0 Then Exit Sub
        ' Measuring with a Graphics for the sheet's own window gives text sizes for the device the
        ' sheet is drawn on.
        Using g As Graphics = Graphics.FromHwnd(s.Handle)
            Dim h As Integer = 0
            For c As Integer = 0 To s.MaxColumns - 1
                Dim sz As SizeF = g.MeasureString(s.ColumnHeaders(c, 0).Caption, s.ColumnHeaders(c, 0).Font)
                ' Width is the larger of the resized width and the caption width plus 8 px. For
                ' example, a caption measured at 40.6 px gives CInt 41 + 8 = 49.
                s.Columns(c).Width = Math.Max(s.Columns(c).Width, CInt(sz.Width) + 8)
                ' The header row height follows the tallest caption over all columns, plus 5 px.
                h = Math.Max(h, CInt(sz.Height) + 5)
            Next
            s.ColumnHeaders.GetRow(0).Height = h
        End Using
    End Sub

    ''' <summary>
    ''' 行を入れ替えた後にスクロールバーが正しく出ない不具合を避ける
    ''' </summary>
    Public Shared Sub EscapeScrollbarBug(ByVal s As Sheet)
        SheetResizer.BugAvoidance(s)
    End Sub

    ''' <summary>数値として比べる</summary>
    Public NotInheritable Class NumberComparer
        Public Shared Function GetObject() As IComparer
            ' The Global prefix is needed because this nested class has the same name as the
            ' library type and would otherwise resolve to itself.
            Return Global.TELVOTOR.LanriVik.Common.ElTabelle.NumberComparer.GetObject()
        End Function
    End Class

    ''' <summary>文字列として比べる</summary>
    Public NotInheritable Class TextComparer
        Public Shared Function GetObject() As IComparer
            Return Global.TELVOTOR.LanriVik.Common.ElTabelle.TextComparer.GetObject()
        End Function
    End Class

    ''' <summary>
    ''' 数値が入ることもある文字列の列を比べる。両方が数値なら数値として、それ以外は号棟・杭番の並び
    ''' （先頭の数字は数として）で比べる。空のセルは空文字として扱う。
    ''' </summary>
    Public NotInheritable Class TextComparer2
        Implements IComparer

        ''' <summary>
        ''' Created on the first GetObject call. The private constructor means this is the only
        ''' instance.
        ''' </summary>
        Private Shared m_instance As TextComparer2

        Public Shared Function GetObject() As TextComparer2
            If m_instance Is Nothing Then
                m_instance = New TextComparer2()
            End If
            Return m_instance
        End Function

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Convert.ToString turns Nothing into an empty string, so empty cells compare as empty
            ' text.
            Dim sx As String = Convert.ToString(x)
            Dim sy As String = Convert.ToString(y)
            Dim dx, dy As Decimal
            ' Numbers are compared only when both strings parse. For example, "10" vs "9" gives 10
            ' > 9, while "10" vs "9A" goes to the pile-number comparer.
            If Decimal.TryParse(sx, dx) AndAlso Decimal.TryParse(sy, dy) Then
                Return Decimal.Compare(dx, dy)
            End If
            Return PileNoComparer.GetObject().Compare(sx, sy)
        End Function

        Private Sub New()
        End Sub
    End Class

End Class
