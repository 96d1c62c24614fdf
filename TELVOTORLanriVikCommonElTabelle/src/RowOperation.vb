' Appends, inserts and deletes sheet rows. Each InsertRow or RemoveRow call is paired with a
' matching change to MaxRows, with redraw suspended meanwhile; deletion asks the user first.
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Control
Public Class RowOperation
  Public Shared Sub addRow(ByVal ss As Sheet)
    ss.Redraw = False

    ss.MaxRows += 1
    ss.InsertRow(ss.MaxRows - 1, 1)

    ss.Redraw = True
  End Sub

  Public Shared Sub insertRow(ByVal ss As Sheet)
    ss.Redraw = False
    Dim curRow As Integer = ss.ActivePosition.Row
    ' With no active cell (row -1), the new row is inserted at the top.
    If curRow = -1 Then
      curRow = 0
    End If

    ss.MaxRows += 1
    ss.InsertRow(curRow, 1)

    ss.Redraw = True
  End Sub

  Public Shared Sub deleteRow(ByVal ss As Sheet)
    If ss.MaxRows = 0 Then
      Return
    End If

    Dim blkAry As Range() = ss.GetBlocks(BlocksType.Cells)
    If blkAry.Length > 0 AndAlso _
    SuperMessageBox.Show("選択中の行を削除していいですか？", Nothing, _
          MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.No Then
      ss.Redraw = False

      ' Blocks, and rows within each block, are removed from last to first, so indexes still
      ' waiting to be removed are not shifted.
      For i As Integer = blkAry.Length - 1 To 0 Step -1
        Dim blk As Range = blkAry(i)
        For row As Integer = blk.BottomRow To blk.TopRow Step -1
          ss.RemoveRow(row, 1)
          ss.MaxRows -= 1
        Next
      Next

      ss.Redraw = True
    End If
  End Sub
End Class
