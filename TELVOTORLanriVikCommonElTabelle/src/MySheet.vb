' Makes a right mouse press on a sheet move the focus cell to the clicked cell. A selection of
' several cells is left intact, so an action started from the right click still applies to that
' selection.
Imports GrapeCity.Win.ElTabelleSheet

Public Class MySheet

    ''' <summary>
    ''' 右クリック時に選択動作をフォーカスセル移動とする
    ''' </summary>
    ''' <param name="s"></param>
    Public Shared Sub SetRightClickSelection(ByVal s As Sheet)
        AddHandler s.MouseDown, AddressOf _setRightClickSelectionMouseDown
    End Sub
    Private Shared Sub _setRightClickSelectionMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim s As Sheet = DirectCast(sender, Sheet)
            Dim OneCell As Boolean = True
            ' Outside Normal view mode the block check is skipped, so the focus always moves. In
            ' Normal mode, any selection block wider or taller than one cell keeps the focus where
            ' it is.
            If s.ViewMode = ViewMode.Normal Then
                For Each b As Range In DirectCast(s, Sheet).GetBlocks()
                    If b.ColumnCount > 1 OrElse b.RowCount > 1 Then
                        OneCell = False
                        Exit For
                    End If
                Next
            End If
            If OneCell Then
                Dim hit As Range = Nothing
                If s.HitTest(New Point(e.X, e.Y), hit) = SheetArea.Cells Then
                    s.ActivePosition = New Position(hit.LeftColumn, hit.TopRow)
                End If
            End If
        End If
    End Sub
End Class
