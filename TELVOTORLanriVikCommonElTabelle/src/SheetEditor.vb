Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Public Class SheetEditor
	'セルのエディタ設定関連

  ''' <summary>
  ''' セルタイプをボタンにセットする
  ''' </summary>
  ''' <param name="ss">対象のsheetオブジェクト</param>
  ''' <param name="row">対象のセルの行位置</param>
  ''' <param name="col">対象のセルの列位置</param>
  ''' <param name="buttonText">ボタンのテキスト</param>
     ''' <param name="buttonColor">ボタンのテキストカラー</param>
  ''' <remarks></remarks>
  Public Shared Sub setButton(ByVal ss As Sheet, ByVal col As Integer, ByVal row As Integer, _
           Optional ByVal buttonText As String = "", _
           Optional ByVal buttonColor As Color = Nothing)
    ' CellEditor applies to the cell at CellPosition, so the position is set before the editor is
    ' assigned. Position takes the column first, then the row.
    ss.CellPosition = New Position(col, row)
        Dim b As New ButtonEditor
        b.Text = buttonText
    ' The default colour Nothing is Color.Empty.
    b.ForeColor = buttonColor
    ss.CellEditor = b
  End Sub
  ''' <summary>
  ''' セルタイプをテキストボックスにセットする
  ''' </summary>
  ''' <param name="ss">対象のsheetオブジェクト</param>
  ''' <param name="row">対象のセルの行位置</param>
  ''' <param name="col">対象のセルの列位置</param>
  ''' <param name="ml">true:複数行入力可　false:複数行入力不可</param>
  ''' <param name="ro">true:読み込み専用　false:読み書き可能</param>
     ''' <param name="backColor">背景色</param>
  ''' <remarks></remarks>
    Public Shared Sub setTextBox(ByVal ss As Sheet, ByVal col As Integer, ByVal row As Integer, _
                 Optional ByVal ml As Boolean = False, _
                 Optional ByVal ro As Boolean = False, _
                 Optional ByVal backColor As Color = Nothing)
        ' As in setButton, the position must be set before CellEditor is assigned.
        ss.CellPosition = New Position(col, row)
        Dim t As New TextEditor
        t.MultiLine = ml
        t.ReadOnly = ro
        t.LengthAsByte = True
        ss.CellEditor = t
        If Not backColor.IsEmpty Then ss.Item(col, row).BackColor = backColor
    End Sub

  ''' <summary>
  ''' セルタイプをラベルにセットする
  ''' </summary>
  ''' <param name="ss">対象のsheetオブジェクト</param>
  ''' <param name="row">対象のセルの行位置</param>
  ''' <param name="col">対象のセルの列位置</param>
  ''' <param name="txt">表示するテキスト</param>
  ''' <remarks></remarks>
  Public Shared Sub setLabel(ByVal ss As Sheet, ByVal col As Integer, ByVal row As Integer, ByVal txt As String)
    ss.CellPosition = New Position(col, row)
    Dim l As New LabelEditor
    l.Text = txt
    ss.CellEditor = l
  End Sub

  ''' <summary>
  ''' アクティブ行の罫線の色を変更する
  ''' </summary>
  ''' <param name="ss">セル</param>
  ''' <param name="Row">行</param>
  ''' <param name="lc">罫線の色</param>
  ''' <param name="Line_Mode">追加、削除</param>
  ''' <remarks></remarks>
  Public Shared Sub SetCellLineActiveRow(ByVal ss As Sheet, ByVal Row As Integer, ByVal lc As Color, ByVal Line_Mode As SetCellLineMode)
    Select Case Line_Mode
      Case SetCellLineMode.LineSet
        ' Range takes left, top, right, bottom, so this spans every column of the given row.
        Dim range As Range = New Range(0, Row, (ss.MaxColumns - 1), Row)
        ss.SetBorder(range, New BorderLine(lc, BorderLineStyle.Medium), Borders.Left Or Borders.Top Or Borders.Right Or Borders.Bottom)
      Case SetCellLineMode.LineDelete
        Dim range As Range = New Range(0, Row, (ss.MaxColumns - 1), Row)
        ' LineDelete does not clear the borders. It redraws all four sides thin and light gray,
        ' whatever the sheet had before.
        ss.SetBorder(range, New BorderLine(Color.LightGray, BorderLineStyle.Thin), Borders.Left Or Borders.Top Or Borders.Right Or Borders.Bottom)
    End Select
  End Sub

  ''' <summary>
  ''' アクティブ行の背景色を変更する
  ''' </summary>
  ''' <param name="ss">セル</param>
  ''' <param name="row">行</param>
  ''' <param name="bc">背景色</param>
  ''' <remarks></remarks>
  Public Shared Sub SetCellBackColorActiveRow(ByVal ss As Sheet, ByVal row As Integer, ByVal bc As Color)
    ' Colours the cells of the row one by one; rows or columns added later keep their own colour.
    For c As Integer = 0 To ss.MaxColumns - 1
      ss.Item(c, row).BackColor = bc
    Next
  End Sub

  ''' <summary>
  ''' アクティブ列の罫線の色を変更する
  ''' </summary>
  ''' <param name="ss">セル</param>
  ''' <param name="Col">列</param>
  ''' <param name="lc">罫線の色</param>
  ''' <param name="Line_Mode">追加、削除</param>
  ''' <remarks></remarks>
  Public Shared Sub SetCellLineActiveCol(ByVal ss As Sheet, ByVal Col As Integer, ByVal lc As Color, ByVal Line_Mode As SetCellLineMode)
    Select Case Line_Mode
      Case SetCellLineMode.LineSet
        ' Spans every row of the given column. Only LineDelete brings it back to the thin gray
        ' border.
        Dim range As Range = New Range(Col, 0, Col, ss.MaxRows - 1)
        ss.SetBorder(range, New BorderLine(lc, BorderLineStyle.Medium), Borders.Left Or Borders.Top Or Borders.Right Or Borders.Bottom)
      Case SetCellLineMode.LineDelete
        Dim range As Range = New Range(Col, 0, Col, ss.MaxRows - 1)
        ss.SetBorder(range, New BorderLine(Color.LightGray, BorderLineStyle.Thin), Borders.Left Or Borders.Top Or Borders.Right Or Borders.Bottom)
    End Select
  End Sub

  ''' <summary>
  ''' アクティブ列の背景色を変更する
  ''' </summary>
  ''' <param name="ss">セル</param>
  ''' <param name="col">列</param>
  ''' <param name="bc">背景色</param>
  ''' <remarks></remarks>
  Public Shared Sub SetCellBackColorActiveCol(ByVal ss As Sheet, ByVal col As Integer, ByVal bc As Color)
    ' Covers rows up to MaxRows - 1 only.
    For r As Integer = 0 To ss.MaxRows - 1
      ss.Item(col, r).BackColor = bc
    Next
  End Sub

  ''' <summary>
  ''' LineSet draws a medium border in the given colour; LineDelete ignores the colour argument.
  ''' </summary>
  Public Enum SetCellLineMode
    LineSet = &H0
    LineDelete = &H1
  End Enum

End Class
