' Emulates spreadsheet clipboard copy and paste, using tabs between values and line breaks between
' rows. Copy gathers text from the whole sheet or from the selected blocks, then clears the
' selection. Paste writes clipboard lines starting at the active cell. Both swallow exceptions
' unless throwException is True.
Imports GrapeCity.Win.ElTabelleSheet
Public NotInheritable Class SpreadEmulate

    ' 定数
    ''' <summary>Excelで複数行貼り付けするコード</summary>
    Private Const MultiLineCode As String = " "

    ''' <summary>
    ''' クリップボードコピー処理
    ''' </summary>
    ''' <param name="s">シート</param>
    ''' <param name="noHeader">ヘッダーを対象にするかどうか(true:除外する)</param>
    ''' <param name="throwException">エラーを投げるかどうか</param>
    ''' <remarks>
    ''' 隠し列、隠し行は複写対象にならない
    ''' </remarks>
    Public Shared Sub Copy(ByVal s As Sheet, Optional ByVal noHeader As Boolean = False, Optional ByVal throwException As Boolean = False)
        'クリアする
        Dim copyStr As String = ""
        Try
            Dim blks As Range() = s.GetBlocks
            If blks.Length > 0 Then
                ' A single block with Column range style triggers a whole-sheet copy. Every
                ' visible column and row is copied, not only the selected column, with header rows
                ' first when headers are shown and noHeader is False.
                If blks.Length = 1 And blks(0).RangeStyle = RangeStyle.Column Then
                    '列ヘッダーコピーの場合は行が入れ替わる
                    If s.ColumnHeaders.Visible And Not noHeader Then
                        For row As Integer = 0 To s.ColumnHeaders.MaxRows - 1 'ヘッダーは常に先頭行つまり０
                            Dim oneLineStr As String = ""
                            Dim out_data_cnt As Integer = 0
                            For col As Integer = 0 To s.ColumnHeaders.MaxColumns - 1
                                If Not s.Columns(col).Hidden Then
                                    System.Windows.Forms.Application.DoEvents()
                                    ' A tab goes before every written value except the first, so
                                    ' hidden columns leave no empty field. For example, visible
                                    ' columns A and C give "a", tab, "c".
                                    If out_data_cnt > 0 Then
                                        oneLineStr &= Chr(9) 'vbTab
                                    End If
                                    Dim s1 As String = s.ColumnHeaders.Item(col, row).Caption
                                    s1 = IIf(String.IsNullOrEmpty(s1), "", s1)
                                    ' Embedded CRLF is replaced by MultiLineCode, so a multi-line
                                    ' caption stays on one clipboard line.
                                    oneLineStr &= s1.Replace(vbCrLf, MultiLineCode)
                                    out_data_cnt += 1
                                End If
                            Next
                            ' Lines are joined with CRLF only once copyStr already holds text, so
                            ' the result never begins with a break.
                            If copyStr <> "" Then
                                copyStr &= vbCrLf
                            End If
                            copyStr &= oneLineStr
                        Next
                    End If
                    '通常セルコピーの場合
                    For row As Integer = 0 To s.MaxRows - 1
                        If Not s.Rows(row).Hidden Then
                            Dim oneLineStr As String = ""
                            Dim out_data_cnt As Integer = 0
                            For col As Integer = 0 To s.MaxColumns - 1
                                If Not s.Columns(col).Hidden Then
                                    If out_data_cnt > 0 Then
                                        oneLineStr &= Chr(9) 'vbTab
                                    End If
                                    ' Cell text comes from CellUtil.GetCaption, and a Nothing or
                                    ' empty result becomes an empty field.
                                    Dim s1 As String = CellUtil.GetCaption(s, New Position(col, row))
                                    s1 = IIf(String.IsNullOrEmpty(s1), "", s1)
                                    oneLineStr &= s1.Replace(vbCrLf, MultiLineCode)
                                    out_data_cnt += 1
                                End If
                            Next
                            If copyStr <> "" Then
                                copyStr &= vbCrLf
                            End If
                            copyStr &= oneLineStr
                        End If
                    Next
                    ' The clipboard is cleared even when nothing was gathered, so an empty copy
                    ' leaves no old text behind.
                    System.Windows.Forms.Clipboard.Clear()
                    If Not String.IsNullOrEmpty(copyStr) Then
                        System.Windows.Forms.Clipboard.SetText(copyStr, System.Windows.Forms.TextDataFormat.Text)
                    End If
                Else
                    ' Blocks are written one after another in GetBlocks order, and columns from
                    ' different blocks are not aligned with each other.
                    For Each blk As Range In blks
                        For row As Integer = blk.TopRow To blk.BottomRow
                            If Not s.Rows(row).Hidden Then
                                Dim oneLineStr As String = ""
                                Dim out_data_cnt As Integer = 0
                                For col As Integer = blk.LeftColumn To blk.RightColumn
                                    If Not s.Columns(col).Hidden Then
                                        System.Windows.Forms.Application.DoEvents()
                                        If out_data_cnt > 0 Then
                                            oneLineStr &= Chr(9) 'vbTab
                                        End If
                                        Dim s1 As String = CellUtil.GetCaption(s, New Position(col, row))
                                        s1 = IIf(String.IsNullOrEmpty(s1), "", s1)
                                        oneLineStr &= s1.Replace(vbCrLf, MultiLineCode)
                                        out_data_cnt += 1
                                    End If
                                Next
                                If copyStr <> "" Then
                                    copyStr &= vbCrLf
                                End If
                                copyStr &= oneLineStr
                            End If
                        Next
                    Next
                    System.Windows.Forms.Clipboard.Clear()
                    If Not String.IsNullOrEmpty(copyStr) Then
                        System.Windows.Forms.Clipboard.SetText(copyStr, System.Windows.Forms.TextDataFormat.Text)
                    End If
                End If
                ' The selection is cleared only after a copy that had at least one block.
                s.UIClearAllSelection()
            End If
        Catch ex As Exception
            If throwException Then
                Throw ex
            End If
        End Try
    End Sub


    ''' <summary>
    ''' クリップボード貼り付け処理
    ''' </summary>
    ''' <param name="s">シート</param>
    ''' <param name="noHeader">ヘッダーを対象にするかどうか(true:除外する)</param>
    ''' <param name="throwException">エラーを投げるかどうか</param>
    ''' <remarks></remarks>
    Public Shared Sub Paste(ByVal s As Sheet, Optional ByVal noHeader As Boolean = False, Optional ByVal throwException As Boolean = False)
        Try
            Dim p As String = System.Windows.Forms.Clipboard.GetText()
            If p.Trim.Length > 0 Then
                ' Nothing is pasted when there is no active cell, that is, when the row or column
                ' is below zero.
                If s.ActivePosition.Row >= 0 And s.ActivePosition.Column >= 0 Then
                    ' Trailing CR and LF are trimmed so that a final line break adds no empty
                    ' record. Splitting on CR alone leaves a leading LF on each later line, which
                    ' the Trim applied to each value removes.
                    Dim allLine() As String = p.TrimEnd(vbCr, vbLf).Split(vbCr)
                    Dim row, col As Integer
                    row = 0
                    ' With noHeader False and more than one line, the first clipboard line is
                    ' treated as a header and skipped; a single line is always pasted.
                    If Not noHeader AndAlso allLine.Length > 1 Then
                        row = 1
                    End If
                    '非表示行は貼り付け対象外とする
                    For r As Integer = s.ActivePosition.Row To s.MaxRows - 1
                        ' A hidden sheet row consumes no clipboard line, so its data goes to the
                        ' next visible row.
                        If Not s.Rows(r).Hidden Then
                            'タブ区切りのRecord単位で処理
                            Dim values() As String = allLine(row).Split(vbTab)
                            col = 0
                            '非表示列は貼り付け対象外とする
                            For c As Integer = s.ActivePosition.Column To s.MaxColumns - 1
                                If Not s.Columns(c).Hidden Then
                                    ' A disabled cell is left unchanged but still uses up one
                                    ' value, which keeps later values in their columns.
                                    If s.Item(c, r).Enabled Then
                                        s.Item(c, r).Text = values(col).Trim
                                    End If
                                    col += 1
                                    ' Filling a row stops when the line's values run out or the
                                    ' last sheet column is reached, and any extra values are
                                    ' dropped.
                                    If col >= values.Length Then
                                        Exit For
                                    End If
                                End If
                            Next
                            row += 1
                            ' Example: lines "H1 tab H2", "1 tab 2" and "3 tab 4", with noHeader
                            ' False and the active cell at column 2, row 5, put 1 and 2 into row 5
                            ' and 3 and 4 into row 6. Lines beyond the last sheet row are dropped.
                            If row >= allLine.Length Then
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            If throwException Then
                Throw ex
            End If
        End Try
    End Sub

End Class
