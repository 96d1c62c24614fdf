' Sizes a sheet's columns, header rows and data rows to their content, measuring text with a
' Graphics made from the sheet's handle. Columns are sized first, so header text is wrapped
' against the final widths. BugAvoidance sets each scroll count to 1 and then restores it.
Imports System.Drawing
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Public Class SheetResizer

  ''' <summary>
  ''' シートのセル、行等のサイズを自動調整する
  ''' </summary>
  ''' <param name="s">対象のシート</param>
  ''' <param name="colMargin">余白設定（幅）</param>
  ''' <param name="rowMargin">余白設定（高さ）</param>
  ''' <remarks></remarks>
  Public Shared Sub Resize(ByVal s As Sheet, Optional ByVal colMargin As Integer = 0, Optional ByVal rowMargin As Integer = 0, Optional ByVal WideWidth As Boolean = False)
    Dim g As Graphics = Graphics.FromHwnd(s.Handle)

    ' 列幅調整
    For i As Integer = 0 To s.MaxColumns - 1
      ' A button column takes the longer, by character count, of the button text and the first
      ' header caption. Its width is that text's width plus the image width with 4 px, plus 10 px;
      ' colMargin is not added, and whitespace-only text leaves the width unchanged.
      If TypeOf s.Columns(i).Editor Is ButtonEditor Then
        Dim btnEditor As ButtonEditor = DirectCast(s.Columns(i).Editor, ButtonEditor)
        Dim txt As String = btnEditor.Text
        Dim imgWidth As Integer = 0
        If btnEditor.Image IsNot Nothing Then
          imgWidth = btnEditor.Image.Width + 4
        End If
        If s.ColumnHeaders.MaxColumns > 0 AndAlso txt.Length < s.ColumnHeaders.Item(i, 0).Caption.Length Then
          txt = s.ColumnHeaders.Item(i, 0).Caption
        End If
        If txt.Trim.Length > 0 Then
          Dim sz As SizeF = g.MeasureString(txt, s.Columns(i).Font)
          s.Columns.Item(i).Width = imgWidth + sz.Width + 10
        End If
        'セル編集を行っていない場合、静的な文字列と題目のサイズをチェック
      Else
        ' With WideWidth set, wider content is capped at exactly 300 with no margin. For example,
        ' content 450 gives 300, while content 120 with colMargin 8 gives 128.
        If Not WideWidth OrElse s.Columns(i).MaxContentWidth <= 300 Then
          s.Columns.Item(i).Width = s.Columns.Item(i).MaxContentWidth + colMargin
        Else
          s.Columns.Item(i).Width = 300
        End If
        End If
    Next

    ' タイトル行の高さ調整
    For r As Integer = 0 To s.ColumnHeaders.MaxRows - 1
      Dim maxHeight As Integer = 0
      For c As Integer = 0 To s.ColumnHeaders.MaxColumns - 1
        If s.Columns(c).Hidden Then
          Continue For
        End If
        'サイズ計算
        Dim sf As New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' A height of 1000 lets the caption wrap at the cell's width and grow freely. The row then
        ' takes the tallest visible cell's height plus 5.
        Dim layoutArea As SizeF = New SizeF(s.ColumnHeaders(c, r).Size.Width, 1000)
        Dim txtSz As SizeF = g.MeasureString(s.ColumnHeaders.Item(c, r).Caption, _
                                s.ColumnHeaders.Item(c, r).Font, layoutArea, sf)
        sf.Dispose()
        maxHeight = Math.Max(maxHeight, txtSz.Height)
      Next
      s.ColumnHeaders.GetRow(r).Height = maxHeight + 5
    Next

    ' 通常行の高さ調整
    For i As Integer = 0 To s.MaxRows - 1
      ' Rows only ever grow: an existing height above content plus rowMargin is kept.
      s.Rows(i).Height = Math.Max(s.Rows(i).Height, s.Rows(i).MaxContentHeight + rowMargin)
    Next
    g.Dispose()
  End Sub

  Public Shared Sub BugAvoidance(ByVal s As Sheet)
    Dim temp As Integer
    temp = s.HScrollCount
    s.HScrollCount = 1
    s.HScrollCount = temp
    temp = s.VScrollCount
    s.VScrollCount = 1
    s.VScrollCount = temp
  End Sub
End Class
