' Sheet helpers read, write and lay out GrapeCity ElTabelle cells whatever editor type each cell
' has, and load database readers into a sheet. They also move rows, handle cursor keys during
' editing and test points against pie sectors. Most cell helpers first set Sheet.CellPosition, so
' the editor and value they read belong to that cell, and the sheet's current cell stays moved
' afterwards. ShowSimpleDataOnSheet stores the NumberComparer or TextComparer singleton in each
' column's Tag. The chart data classes order parts by their decimal value, either directly or
' through the ascending and descending comparers.
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports System.Globalization
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Shared helpers only; every member takes the target Sheet as a parameter, and the class itself
''' keeps no state.
''' </summary>
Public NotInheritable Class CellUtil

	''' <summary>
	''' Receives the zero-based index of the record being loaded and the row count so far; for the
	''' third record this is (2, 3).
	''' </summary>
	Public Delegate Sub OnLoading(count As Integer, maxCount As Integer)
	''' <summary>
	''' Receives the active row index that InsertRow used, or 0 when there was no active row.
	''' </summary>
	Public Delegate Sub InsertRowDelegate(sheet As Sheet, rowIndex As Integer)
	''' <summary>
	''' Receives each row index just before that row is removed, so the row's data can still be
	''' read.
	''' </summary>
	Public Delegate Sub DeleteRowsSelectedDelegate(sheet As Sheet, rowIndex As Integer)

	''' <summary>
	''' 指定されたセルの内容をエディタに関連なく抽出する。
	''' </summary>
	Public Shared Function GetCaption(s As Sheet, p As Position) As String

		Dim ret As String = ""

		' The editor read below is the one at this position, so this assignment must come first.
		s.CellPosition = p

		' Exact type matches are used, so a subclass of one of these editors falls through to the
		' CellText branch.
		If s.CellEditor.GetType Is GetType(ButtonEditor) Then
			ret = CType(s.CellEditor, ButtonEditor).Text
		ElseIf s.CellEditor.GetType Is GetType(LabelEditor) Then
			ret = CType(s.CellEditor, LabelEditor).Text
		ElseIf s.CellEditor.GetType Is GetType(CheckBoxEditor) Then
			Dim e As CheckBoxEditor = CType(s.CellEditor, CheckBoxEditor)
			' A zero value is shown as a full-width space and any other value as a check mark,
			' each followed by the trimmed editor text.
			If s.CellValue = 0 Then
				ret = "　 " & e.Text.Trim
			Else
				ret = "レ " & e.Text.Trim
			End If
		ElseIf s.CellEditor.GetType Is GetType(NumberEditor) Then
			Try
    				' An empty cell keeps the empty result and gets no prefix or suffix.
    				If s.CellText.Trim.Length > 0 Then
    					' Supplies the current region's currency symbol for when the editor has
    					' none of its own.
    					Dim r As New RegionInfo(RegionInfo.CurrentRegion.Name)
    					Dim e As NumberEditor = CType(s.CellEditor, NumberEditor)
    					If s.CellValue >= 0 Then
    						If e.DisplayFormat.PositivePrefix.Trim.Length > 0 Then
    							' Only the first character of the prefix is kept; a "$" in it
    							' becomes the currency symbol.
    							ret = e.DisplayFormat.PositivePrefix(0)
    							If String.IsNullOrEmpty(e.CurrencySymbol) Then
    								ret = ret.Replace("$", r.CurrencySymbol)
    							Else
    								ret = ret.Replace("$", e.CurrencySymbol)
    							End If
    						End If
    					Else
    						If e.DisplayFormat.NegativePrefix.Trim.Length > 0 Then
    							ret = e.DisplayFormat.NegativePrefix(0)
    							If String.IsNullOrEmpty(e.CurrencySymbol) Then
    								ret = ret.Replace("$", r.CurrencySymbol)
    							Else
    								ret = ret.Replace("$", e.CurrencySymbol)
    							End If
    						End If
    					End If
    					' The sign is expressed only through the prefix and suffix, so the
    					' magnitude is formatted without it; for -5 with NegativePrefix "-" the
    					' result starts "-" and then shows 5 in the Digit format.
    					ret += Format(Math.Abs(s.CellValue), e.DisplayFormat.Digit)
    					If s.CellValue >= 0 Then
    						If e.DisplayFormat.PositiveSuffix.Trim.Length > 0 Then
    							' As with the prefix, only the first character of the suffix is
    							' used.
    							Dim suffix As String = e.DisplayFormat.PositiveSuffix(0)
    							If String.IsNullOrEmpty(e.CurrencySymbol) Then
    								suffix = suffix.Replace("$", r.CurrencySymbol)
    							Else
    								suffix = suffix.Replace("$", e.CurrencySymbol)
    							End If
    							ret += suffix
    						End If
    					Else
    						If e.DisplayFormat.NegativeSuffix.Trim.Length > 0 Then
    							Dim suffix As String = e.DisplayFormat.NegativeSuffix(0)
    							If String.IsNullOrEmpty(e.CurrencySymbol) Then
    								suffix = suffix.Replace("$", r.CurrencySymbol)
    							Else
    								suffix = suffix.Replace("$", e.CurrencySymbol)
    							End If
    							ret += suffix
    						End If
    					End If
    				End If
			Catch ex As Exception
    				' Any failure while building the formatted number returns the plain cell text
    				' instead.
    				ret = s.CellText
			End Try
		Else
			' Every other editor type is read through the sheet's cell text.
			ret = s.CellText
		End If

		Return ret

	End Function

	''' <summary>
	''' 指定されたセルの内容をエディタに関連なくセットする
	''' </summary>
	Public Shared Sub SetCaption(s As Sheet, p As Position, str As String)

		' The editor is changed at this position, and it is assigned back so the sheet picks up
		' the new text.
		s.CellPosition = p

		If s.CellEditor.GetType Is GetType(ButtonEditor) Then
			Dim e As ButtonEditor = CType(s.CellEditor, ButtonEditor)
			e.Text = str
			s.CellEditor = e
		ElseIf s.CellEditor.GetType Is GetType(LabelEditor) Then
			Dim e As LabelEditor = CType(s.CellEditor, LabelEditor)
			e.Text = str
			s.CellEditor = e
		ElseIf s.CellEditor.GetType Is GetType(CheckBoxEditor) Then
			Dim e As CheckBoxEditor = CType(s.CellEditor, CheckBoxEditor)
			e.Text = str
			s.CellEditor = e
		Else
			' Editors without a Text caption get the string as cell text.
			s.CellText = str
		End If

	End Sub

	''' <summary>
	''' 指定されたセルの表示内容は複数行もち得るかをチェックする
	''' </summary>
	Public Shared Function IsMultiLine(s As Sheet, p As Position) As Boolean
		Dim ret As Boolean = False
		s.CellPosition = p
		If s.CellEditor.GetType Is GetType(ButtonEditor) Then
			ret = CType(s.CellEditor, ButtonEditor).WordWrap
		ElseIf s.CellEditor.GetType Is GetType(LabelEditor) Then
			ret = CType(s.CellEditor, LabelEditor).WordWrap
		ElseIf s.CellEditor.GetType Is GetType(CheckBoxEditor) Then
			ret = CType(s.CellEditor, CheckBoxEditor).WordWrap
		ElseIf s.CellEditor.GetType Is GetType(TextEditor) Then
			Dim e As TextEditor = CType(s.CellEditor, TextEditor)
			' A text editor counts as multi-line when either flag is set; editors not listed here
			' return False.
			ret = e.MultiLine Or e.WordWrap
		End If
		Return ret
	End Function

	''' <summary>
	''' 指定されたセルの水平方向の配置を取得する
	''' </summary>
	Public Shared Function GetAlignHorizontal(s As Sheet, p As Position) As AlignHorizontal
		' The alignment comes from the cell itself; the editor check below only changes a Default
		' value.
		Dim ret As AlignHorizontal = s(p.Column, p.Row).AlignHorizontal
		s.CellPosition = p
		If s.CellEditor.GetType Is GetType(NumberEditor) Then
			' A number cell with Default alignment is reported as Left; an explicit alignment is
			' kept.
			If ret = AlignHorizontal.Default Then
				ret = AlignHorizontal.Left
			End If
		End If
		Return ret
	End Function

	''' <summary>
	''' Lets cursor keys leave a cell that is being edited instead of moving the caret inside it.
	''' </summary>
	Public Shared Sub CellKeyDownEventHandler(s As Sheet, sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		If ((e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down)) Then
			If s.EditState = True Then
				Dim p As Position = s.ActivePosition
				If (e.KeyCode = Keys.Up) Then
					' Edit mode ends before the move, and nothing happens on the first row.
					If p.Row > 0 Then
						s.EditState = False
						Dim np As Position = New Position(p.Column, p.Row - 1)
						s.ActivePosition = np
					End If
				Else
					' The last row, MaxRows - 1, is the lower limit, so Down on it does nothing.
					If p.Row < s.MaxRows - 1 Then
						s.EditState = False
						Dim np As Position = New Position(p.Column, p.Row + 1)
						s.ActivePosition = np
					End If
				End If
			Else
				' NOOP
			End If
		ElseIf ((e.KeyCode = Keys.Left) Or (e.KeyCode = Keys.Right)) Then
			If s.EditState = True Then
				Dim c = s.ActiveCell
				If c Is Nothing Then
					Return
				End If
				' Left and Right leave the cell only for number editors; other editors keep normal
				' caret movement.
				If c.Editor.GetType Is GetType(NumberEditor) Then
					Dim ed = CType(c.Editor, NumberEditor)
					Dim p As Position = s.ActivePosition
					If (e.KeyCode = Keys.Left) Then
						' Left leaves only when the caret is at position 0 and a column exists to
						' the left.
						If ed.SelectionStart = 0 AndAlso p.Column > 0 Then
							s.EditState = False
							Dim np As Position = New Position(p.Column - 1, p.Row)
							s.ActivePosition = np
						End If
					Else
						' Right leaves only when the caret is after the last character; for the
						' text "120" that means SelectionStart = 3.
						If ed.SelectionStart = c.Text.Length AndAlso p.Column < s.MaxColumns - 1 Then
							s.EditState = False
							Dim np As Position = New Position(p.Column + 1, p.Row)
							s.ActivePosition = np
						End If
					End If
				End If
			End If
		End If
	End Sub

	''' <summary>
	''' Selecting all of a number cell's text on entering edit means typing replaces the value
	''' rather than inserting into it.
	''' </summary>
	Public Shared Sub CellEnterEditHandler(s As Sheet, sender As Object, ByVal e As EnterEditEventArgs)
		Dim c = s.ActiveCell
		If c IsNot Nothing Then
			If c.Editor.GetType Is GetType(NumberEditor) Then
				Dim ed = CType(c.Editor, NumberEditor)
				ed.SelectionStart = 0
				ed.SelectionLength = c.Text.Length
			End If
		End If
	End Sub

	''' <summary>
	''' 最初の一行目にデータを持つことを前提としたフォーマットを持つレコードセットをシートに表示する。
	''' </summary>
	Public Shared Sub ShowSimpleDataOnSheet(s As Sheet, r As System.Data.Common.DbDataReader, Optional onLoading As OnLoading = Nothing)
		' p is the zero-based record index and is also the sheet row that the record is written
		' to.
		Dim p As Integer = 0
		' Old rows are cleared first, so an empty reader leaves an empty sheet.
		s.MaxRows = 0
		If r.HasRows = True Then
			While r.Read
				' One row is added for each record read.
				s.MaxRows = p + 1
				If p = 0 Then
					' Columns are sized once, on the first record.
					s.MaxColumns = r.FieldCount
				Else
				End If

				If onLoading IsNot Nothing Then
					' The second argument is always p + 1, the number of rows created so far.
					onLoading(p, s.MaxRows)
				End If
				' Pumps pending window messages so the form stays responsive and can show progress
				' while loading.
				Application.DoEvents()

				For i As Integer = 0 To r.FieldCount - 1
					If p = 0 Then
						' Headers, editors and column comparers are set only from the first
						' record, so later records reuse them.
						s.ColumnHeaders(i, 0).Caption = r.GetName(i)
					End If
					Dim dt As String = r.GetDataTypeName(i)
					' The data type name chooses the editor and how the value is read; names not
					' listed leave the cell untouched.
					Select Case dt
						Case "char", "varchar", "text"
							If p = 0 Then
								s.Columns(i).Editor = New TextEditor
								s.Columns(i).Tag = Comparer.TextComparer.GetObject
							Else
							End If
							If r.IsDBNull(i) = True Then
								' A null text value becomes an empty string, and other text is
								' trimmed.
								s(i, p).Text = ""
							Else
								s(i, p).Text = r.GetString(i).Trim
							End If
						Case "date"
							If p = 0 Then
								s.Columns(i).Editor = New TextEditor
								s.Columns(i).Tag = Comparer.TextComparer.GetObject
							Else
							End If
							If r.IsDBNull(i) = True Then
								s(i, p).Text = ""
							Else
								' A date is shown as text, so it is sorted by the text comparer;
								' the zero-padded year/month/day form keeps that order
								' chronological.
								s(i, p).Text = r.GetDateTime(i).ToString("yyyy/MM/dd")
							End If
						Case "int2"
							If p = 0 Then
								s.Columns(i).Tag = Comparer.NumberComparer.GetObject
								Dim ed As NumberEditor = New NumberEditor
								s.Columns(i).Editor = ed
							Else
							End If
							If r.IsDBNull(i) = True Then
								' A null number becomes 0, so it cannot be told apart from a real
								' zero afterwards.
								s(i, p).Value = 0
							Else
								s(i, p).Value = r.GetInt16(i)
							End If
						Case "int4", "smallint", "serial"
							If p = 0 Then
								s.Columns(i).Tag = Comparer.NumberComparer.GetObject
								Dim ed As NumberEditor = New NumberEditor
								s.Columns(i).Editor = ed
							Else
							End If
							If r.IsDBNull(i) = True Then
								s(i, p).Value = 0
							Else
								s(i, p).Value = r.GetInt32(i)
							End If
						Case "bigint", "bigserial", "int8"
							If p = 0 Then
								s.Columns(i).Tag = Comparer.NumberComparer.GetObject
								Dim ed As NumberEditor = New NumberEditor
								s.Columns(i).Editor = ed
							Else
							End If
							If r.IsDBNull(i) = True Then
								s(i, p).Value = 0
							Else
								s(i, p).Value = r.GetValue(i)
							End If
						Case "numeric", "real"
							If p = 0 Then
								s.Columns(i).Tag = Comparer.NumberComparer.GetObject
								Dim ed As NumberEditor = New NumberEditor
								s.Columns(i).Editor = ed
							Else
							End If
							If r.IsDBNull(i) = True Then
								s(i, p).Value = 0
							Else
								' Both numeric and real values are converted to Decimal, matching
								' the Decimal conversion the number comparer uses.
								s(i, p).Value = Convert.ToDecimal(r.GetValue(i))
							End If
						Case Else
					End Select
				Next
				p += 1
			End While
		End If
	End Sub

	Public Shared Function DeleteRowsSelected(sheet As Sheet, Optional deleteCallback As DeleteRowsSelectedDelegate = Nothing) As Integer
		Dim ret As Integer = 0
		With sheet
			' An empty sheet returns 0 without reading the selection.
			If .MaxRows = 0 Then
				Return 0
			End If
			Dim br = .GetBlocks
			If br.Length > 0 Then
				.Redraw = False
				' Blocks are taken last to first and rows bottom to top, so removing one row does
				' not shift the indices of rows still waiting to be removed.
				For a As Integer = br.Length - 1 To 0 Step -1
					Dim bottomRow As Integer = br(a).BottomRow
					For y As Integer = bottomRow To br(a).TopRow Step -1
						If deleteCallback IsNot Nothing Then
							' The callback runs before the removal, so it still sees the row's
							' data.
							deleteCallback(sheet, y)
						End If
						.RemoveRow(y, 1)
						.MaxRows -= 1
						' The returned count is the total number of rows removed across all
						' blocks.
						ret += 1
					Next
				Next
				.Redraw = True
			End If
		End With
		Return ret
	End Function

	Public Shared Sub InsertRow(sheet As Sheet, Optional insertCallback As InsertRowDelegate = Nothing)
		' Redrawing is held off during the changes and restored at the end.
		sheet.Redraw = False
		Dim p As Position = sheet.ActivePosition
		' A negative row means there is no active row, and the new row goes at the top.
		If (p.Row >= 0) Then
			Dim f As Boolean = False
			For x As Integer = 0 To sheet.MaxColumns - 1
				Application.DoEvents()
				' Any non-blank formula in the active row selects the formula path below.
				If Not (sheet(x, p.Row).Formula Is Nothing) AndAlso sheet(x, p.Row).Formula.Trim.Length > 0 Then
					f = True
					Exit For
				End If
			Next
			If f Then
				If p.Row > 0 Then
					' For a formula row, a row is inserted at the previous index and the row now
					' at p.Row is moved up into it, leaving the empty row at p.Row. This happens
					' only when p.Row > 0.
					sheet.InsertRow(p.Row - 1, 1)
					sheet.Move(New Range(0, p.Row, sheet.MaxColumns - 1, p.Row), New Position(0, p.Row - 1), DataTransferMode.Paste)
				End If
			Else
				' Without formulas, the empty row is inserted directly at the active index and the
				' current row moves down.
				sheet.InsertRow(p.Row, 1)
			End If
			If insertCallback IsNot Nothing Then
				insertCallback.Invoke(sheet, p.Row)
			End If
		Else
			sheet.InsertRow(0, 1)
			If insertCallback IsNot Nothing Then
				insertCallback.Invoke(sheet, 0)
			End If
		End If
		sheet.Redraw = True
	End Sub

	''' <summary>
	''' 上位の行と交換する。
	''' </summary>
	''' <param name="sheet">シート</param>
	''' <param name="movingRow">移動される行</param>
	Public Shared Function SwapRowToUpper(sheet As Sheet, movingRow As Integer) As Boolean
		' Row 0 has no row above it, so False is returned and nothing changes.
		If movingRow < 1 Then
			Return False
		End If
		With sheet
			' Swaps the cell contents of the two full rows; the row and cell tags are exchanged
			' separately below.
			.Swap(New Range(0, movingRow, .MaxColumns - 1, movingRow), New Position(0, movingRow - 1), DataTransferMode.Paste)
			Dim t As Object = .Rows(movingRow).Tag
			.Rows(movingRow).Tag = .Rows(movingRow - 1).Tag
			.Rows(movingRow - 1).Tag = t
			For x As Integer = 0 To .MaxColumns - 1
				t = .Item(x, movingRow).Tag
				.Item(x, movingRow).Tag = .Item(x, movingRow - 1).Tag
				.Item(x, movingRow - 1).Tag = t
				' After the loop the active cell is in the last column of the upper row, which now
				' holds the moved data.
				.ActivePosition = New Position(x, movingRow - 1)
			Next x
		End With
		Return True
	End Function

	''' <summary>
	''' 下位の行と交換する。
	''' </summary>
	''' <param name="sheet">シート</param>
	''' <param name="movingRow">移動される行</param>
	Public Shared Function SwapRowToLower(sheet As Sheet, movingRow As Integer) As Boolean
		' The last row, MaxRows - 1, has nothing below it, so False is returned.
		If movingRow >= sheet.MaxRows - 1 Then
			Return False
		End If
		With sheet
			.Swap(New Range(0, movingRow, .MaxColumns - 1, movingRow), New Position(0, movingRow + 1), DataTransferMode.Paste)
			Dim t As Object = .Rows(movingRow).Tag
			.Rows(movingRow).Tag = .Rows(movingRow + 1).Tag
			.Rows(movingRow + 1).Tag = t
			For x As Integer = 0 To .MaxColumns - 1
				t = .Item(x, movingRow).Tag
				.Item(x, movingRow).Tag = .Item(x, movingRow + 1).Tag
				.Item(x, movingRow + 1).Tag = t
				' The active cell ends in the last column of the row below, and Select is also
				' called on each pass.
				.ActivePosition = New Position(x, movingRow + 1)
				.Select()
			Next x
		End With
		Return True
	End Function
End Class

''' <summary>
''' 基本的なデータセットを行う。
''' </summary>
Public Class ChartDataDivision

	''' <summary>
	''' 表記
	''' </summary>
	Public Label As String

	''' <summary>
	''' 色
	''' </summary>
	Public Color As System.Drawing.Color

	''' <summary>
	''' Pairs a chart label with its drawing color.
	''' </summary>
	Public Sub New(label As String, color As System.Drawing.Color)
		Me.Label = label
		Me.Color = color
	End Sub
End Class

''' <summary>
''' 基本的なデータセットを行う。
''' </summary>
Public Class ChartDataValueT
	Implements IComparable(Of ChartDataValueT)

	''' <summary>
	''' 値
	''' </summary>
	Public Value As Decimal

	''' <summary>
	''' 値の文字列表現
	''' </summary>
	Public StringRep As String = ""

	Public Sub New(value As Decimal)
		Me.Value = value
	End Sub

	Public Sub New(value As Decimal, stringRep As String)
		Me.Value = value
		Me.StringRep = stringRep
	End Sub

	''' <summary>
	''' Orders only by Value; StringRep plays no part.
	''' </summary>
	Public Function CompareTo(other As ChartDataValueT) As Integer Implements System.IComparable(Of ChartDataValueT).CompareTo
		Return Decimal.Compare(Me.Value, other.Value)
	End Function
End Class

Class ChartDataPartComparerAscend
	Implements IComparer(Of ChartDataPart)

	''' <summary>
	''' Ascending order follows ChartDataPart.CompareTo.
	''' </summary>
	Public Function Compare(x As ChartDataPart, y As ChartDataPart) As Integer Implements System.Collections.Generic.IComparer(Of ChartDataPart).Compare
		Return x.CompareTo(y)
	End Function
End Class

Class ChartDataPartComparerDescend
	Implements IComparer(Of ChartDataPart)

	Public Function Compare(x As ChartDataPart, y As ChartDataPart) As Integer Implements System.Collections.Generic.IComparer(Of ChartDataPart).Compare
		' Descending order is the negated ascending comparison, so larger values come first.
		Return -x.CompareTo(y)
	End Function
End Class

''' <summary>
''' 基本的なデータセットを行う。
''' </summary>
Public Class ChartDataPart
	Implements IComparable(Of ChartDataPart)

	''' <summary>
	''' 分担項目
	''' </summary>
	Public DivisionPart As ChartDataDivision

	''' <summary>
	''' 値
	''' </summary>
	Public ValuePart As ChartDataValueT

	''' <summary>
	''' データへの関連付け
	''' </summary>
	Public Tag As Object = Nothing

	''' <summary>
	''' Builds the label/color part and the value part from the raw arguments; StringRep stays
	''' empty.
	''' </summary>
	Public Sub New(label As String, color As System.Drawing.Color, value As Decimal, Optional tag As Object = Nothing)
		Me.DivisionPart = New ChartDataDivision(label, color)
		Me.ValuePart = New ChartDataValueT(value)
		Me.Tag = tag
	End Sub

	''' <summary>
	''' Same as the other constructor, but the value also keeps a display string.
	''' </summary>
	Public Sub New(label As String, color As System.Drawing.Color, value As Decimal, valueStringRep As String, Optional tag As Object = Nothing)
		Me.DivisionPart = New ChartDataDivision(label, color)
		Me.ValuePart = New ChartDataValueT(value, valueStringRep)
		Me.Tag = tag
	End Sub

	Public Function CompareTo(other As ChartDataPart) As Integer Implements System.IComparable(Of ChartDataPart).CompareTo
		' Parts compare only by value, so parts with different labels but equal values compare as
		' 0.
		Return Me.ValuePart.Value.CompareTo(other.ValuePart.Value)
	End Function
End Class

''' <summary>
''' Holds the comparers that ShowSimpleDataOnSheet stores in column Tags, one shared instance of
''' each.
''' </summary>
Public NotInheritable Class [Comparer]
	Public NotInheritable Class NumberComparer
		Implements System.Collections.IComparer

		' 値のソートに用いるオブジェクト
		Private Shared m_instance As NumberComparer

		' クラスの初期化処理
		Public Shared Function GetObject() As NumberComparer
			' The instance is created on first request and reused after that.
			If (m_instance Is Nothing) Then
				m_instance = New NumberComparer()
			End If
			Return m_instance
		End Function

		Public Function Compare(x As [Object], y As [Object]) As Integer Implements System.Collections.IComparer.Compare
			' Both arguments must convert to Decimal, which fits the numeric cells loaded as
			' integers or Decimals.
			Return Decimal.Compare(CDec(x), CDec(y))
		End Function

		' コンストラクタ
		Private Sub New()
		End Sub
	End Class

	Public NotInheritable Class TextComparer
		Implements System.Collections.IComparer

		' 値のソートに用いるオブジェクト
		Private Shared m_instance As TextComparer

		' クラスの初期化処理
		Public Shared Function GetObject() As TextComparer
			If (m_instance Is Nothing) Then
				m_instance = New TextComparer()
			End If
			Return m_instance
		End Function

		Public Function Compare(x As [Object], y As [Object]) As Integer Implements System.Collections.IComparer.Compare
			' Compares the values as strings after CStr conversion, using String.Compare's
			' culture-aware ordering.
			Return String.Compare(CStr(x), CStr(y))
		End Function

		' コンストラクタ
		Private Sub New()
		End Sub
	End Class
End Class

''' <summary>
''' Pure geometry with no sheet state.
''' </summary>
Friend Class Geometry
	''' <summary>
	''' ある点が扇形の中にあるかチェック
	''' </summary>
	''' <param name="r">半径</param>
	''' <param name="startAngle">開始角度</param>
	''' <param name="endAngle">終了角度</param>
	''' <param name="pos">座標</param>
	Public Shared Function PieContainsAPoint(r As Single, startAngle As Single, endAngle As Single, pos As Point) As Boolean
		Dim ret As Boolean = False
		' Atan2 gives -π to π, so a negative angle is moved up by 2π. For example,
		' (-1, 1) gives 3π/4, and (1, -1) gives -π/4 + 2π = 7π/4.
		Dim angle As Single = Math.Atan2(pos.Y, pos.X)
		' This keeps angles in 0 to 2π, so startAngle and endAngle must be in radians within that
		' range, with start not above end.
		If angle < 0 Then
			angle += 2 * Math.PI
		End If
		Dim distance As Single = Math.Sqrt((pos.X * pos.X) + (pos.Y * pos.Y))
		' The center point itself is never inside, because it has no angle.
		If distance = 0 Then
			Return False
		End If
		' Both bounds and the radius are inclusive; with r = 10, start 0, end π/2, the point (3,
		' 4) has angle about 0.93 and distance 5, so it is inside.
		If (angle >= startAngle) AndAlso (angle <= endAngle) AndAlso (distance <= r) Then
			ret = True
		End If
		Return ret
	End Function
End Class
