Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports Xunit

''' <summary>TELVOTORLanriVikCommonElTabelle のシート操作（コピー・貼り付け、比較子、行操作、列幅調整）。</summary>
Public Class シートTests

    ''' <summary>
    ''' Reads column 0 of every row up to MaxRows, so inserted or deleted rows change both the texts
    ''' and the length.
    ''' </summary>
    Private Shared Function 列0(ByVal s As Sheet) As String()
        Return Enumerable.Range(0, s.MaxRows).Select(Function(r) s(0, r).Text).ToArray()
    End Function

    <Fact>
    Public Sub 範囲をコピーして別のシートに貼るとセルが同じになる()
        STAで(Sub()
                 Dim a As Sheet = 表(3, 3)
                 ' Shift+Right and then Shift+Down from (0,0) select the 2×2 block of columns 0–1
                 ' and rows 0–1.
                 a.ActivePosition = New Position(0, 0)
                 キー(a, Keys.Right Or Keys.Shift)
                 キー(a, Keys.Down Or Keys.Shift)
                 SpreadEmulate.Copy(a, True, True)
                 Dim b As Sheet = 表(4, 4)
                 b(2, 2).Enabled = False
                 b.ActivePosition = New Position(1, 1)
                 ' Pasting at (1,1) maps the block onto columns 1–2 and rows 1–2, so (2,1)
                 ' receives "1,0" and (1,2) receives "0,1". (3,1) lies outside the block and keeps
                 ' its own text.
                 SpreadEmulate.Paste(b, True, True)
                 ' 使えないセルは値を受けず、自分の文字のまま
                 Assert.Equal({"0,0", "1,0", "0,1", "2,2", "3,1"}, {b(1, 1).Text, b(2, 1).Text, b(1, 2).Text, b(2, 2).Text, b(3, 1).Text})
             End Sub)
    End Sub

    <Fact>
    Public Sub 列全体のコピーは見出しと見えている行と列を写す()
        STAで(Sub()
                 Dim a As Sheet = 表(3, 3)
                 a.ColumnHeaders(0, 0).Caption = "甲"
                 a.ColumnHeaders(2, 0).Caption = "丙"
                 a.Columns(1).Hidden = True
                 a.Rows(1).Hidden = True
                 ' 列見出し（列 0）をクリックして列全体を選ぶ
                 呼ぶ(a, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 45, 5, 0))
                 ' The expected clipboard holds the header line and then rows 0 and 2, with cells
                 ' separated by tabs and lines by CRLF. Hidden column 1 and hidden row 1 are left
                 ' out.
                 SpreadEmulate.Copy(a, False, True)
                 Assert.Equal("甲" & vbTab & "丙" & vbCrLf & "0,0" & vbTab & "2,0" & vbCrLf & "0,2" & vbTab & "2,2", Clipboard.GetText())
             End Sub)
    End Sub

    <Fact>
    Public Sub 比較子は名前のとおりに並べる()
        Dim n() As Object = {"10", 9, Nothing, "2.5"}
        ' Strings and numbers are ordered by numeric value with Nothing first: 2.5 < 9 < 10.
        Array.Sort(n, NumberComparer.GetObject())
        Assert.Equal(New Object() {Nothing, "2.5", 9, "10"}, n)
        Dim t() As Object = {"b", "10", "a", "9"}
        Array.Sort(t, TextComparer.GetObject())
        ' Ordering is by text, so "10" comes before "9" and digits come before letters.
        Assert.Equal(New Object() {"10", "9", "a", "b"}, t)
        Dim p() As Object = {"10A", "B1", "9B", "10", "9A"}
        Array.Sort(p, PileNoComparer.GetObject())
        ' Pile numbers order by their leading number, so "9A" and "9B" come before "10". "10"
        ' comes before "10A", and "B1", which starts with a letter, is last.
        Assert.Equal(New Object() {"9A", "9B", "10", "10A", "B1"}, p)
        ' A string that is not a number makes Compare throw instead of placing it anywhere.
        Assert.Throws(Of InvalidCastException)(Function() NumberComparer.GetObject().Compare("abc", 1))
    End Sub

    <Fact>
    Public Sub 行操作は行を足し挟み選んだ行を聞いてから消す()
        STAで(Sub()
                 Dim s As Sheet = 表(1, 3)
                 s.ActivePosition = New Position(0, 1)
                 ' Inserting at active row 1 pushes "0,1" and "0,2" down and leaves a blank row 1.
                 ' addRow then appends a blank row, giving 5 rows.
                 RowOperation.insertRow(s)
                 RowOperation.addRow(s)
                 Assert.Equal({"0,0", "", "0,1", "0,2", ""}, 列0(s))
                 キー(s, Keys.Down Or Keys.Shift)
                 次のメッセージに答える(DialogResult.No)
                 ' The selection now spans rows 1–2. Answering No to the confirmation leaves all 5
                 ' rows in place.
                 RowOperation.deleteRow(s)
                 Assert.Equal(5, s.MaxRows)
                 次のメッセージに答える(DialogResult.Yes)
                 ' Answering Yes removes the selected rows 1 and 2 (the blank row and "0,1"),
                 ' leaving 3 rows.
                 RowOperation.deleteRow(s)
                 Assert.Equal({"0,0", "0,2", ""}, 列0(s))
             End Sub)
    End Sub

    <Fact>
    Public Sub SheetResizerは列を中身の幅に合わせ行は縮めない()
        STAで(Sub()
                 Dim s As Sheet = 表(3, 2)
                 s(1, 1).Text = "ずっと長い長い長い文字列です"
                 s.Columns(2).Editor = New ButtonEditor() With {.Text = "押す"}
                 s.Rows(0).Height = 60
                 ' Resizes with a margin of 5, so column 0 is expected to be exactly its widest
                 ' content plus 5.
                 SheetResizer.Resize(s, 5)
                 Assert.Equal(s.Columns(0).MaxContentWidth + 5, s.Columns(0).Width)
                 Assert.True(s.Columns(1).Width > s.Columns(0).Width * 3)
                 ' The button column takes a width between 11 and 79, neither collapsed nor
                 ' stretched.
                 Assert.InRange(s.Columns(2).Width, 11, 79)
                 Assert.Equal(60, s.Rows(0).Height)
                 s(1, 1).Text = New String("長"c, 100)
                 ' With the extra arguments 0 and True, the 100-character column is expected to
                 ' stop at exactly 300.
                 SheetResizer.Resize(s, 5, 0, True)
                 Assert.Equal(300, s.Columns(1).Width)
             End Sub)
    End Sub
End Class
