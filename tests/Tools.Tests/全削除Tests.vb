''' <summary>ExecutionManager2013.DeleteAll の Form1 で全データを削除する</summary>
Public Class 全削除Tests
    Inherits ツール試験

    ''' <summary>
    ''' Field and Pile get their own inserts; each later table gets one row for pile 1.
    ''' </summary>
    Private Shared ReadOnly 表 As String() = {"Field", "Pile", "ExecutionResult", "SectionData", "ClassData", "ClassSetting", "MultilayerData", "AutoOperation_Columnar"}

    Public Sub New()
        問う("insert into Field(ID, FIELDNO, FIELDNAME) values(1, '1', zeroblob(200000))")
        問う("insert into Pile(ID, FIELDID) values(1, 1), (2, 1)")
        For Each t As String In 表.Skip(2)
            問う("insert into " & t & "(PILEID) values(1)")
        Next
    End Sub

    Private Function 件数() As Long()
        ' Counts are returned in 表 order.
        Return 表.Select(Function(t) CLng(問う("select count(*) from " & t))).ToArray()
    End Function

    Private Shared Function 文言(ByVal key As String) As String
        Return ResMessage.GetObject().GetMessage(key)
    End Function

    <Fact>
    Public Sub 止めると残し_確認すると進捗を出して全表を消し成功を伝えDBを縮める()
        Using f As New Form1
            f.Show()
            Dim 進捗 As ToolStripProgressBar = 部品(Of ToolStripProgressBar)(f, "stprg_進捗")
            見る = Function() 進捗.Visible & " " & 進捗.Value & "/" & 進捗.Maximum

            Assert.Equal({文言("全削除_確認")}, 答えて(Sub() 押す(f, "btn_全削除実行"), DialogResult.No))
            ' After No every row remains; Pile keeps its two rows.
            Assert.Equal({1L, 2L, 1L, 1L, 1L, 1L, 1L, 1L}, 件数())
            Dim 頁数 As Long = CLng(問う("pragma page_count"))

            Assert.Equal({文言("全削除_確認"), 文言("DB_データ削除完了")}, 答えて(Sub() 押す(f, "btn_全削除実行"), DialogResult.Yes))
            ' New Long(7) {} is eight zeros, one per table.
            Assert.Equal(New Long(7) {}, 件数())
            ' The last snapshot, taken when the completion message opened, shows the bar full at
            ' one step per table.
            Assert.Equal("True 8/8", 様子.Last())
            Assert.False(進捗.Visible)
            Assert.True(f.Enabled)
            ' Fewer pages and an empty free list show the DB was compacted after the delete.
            Assert.True(CLng(問う("pragma page_count")) < 頁数)
            Assert.Equal(0L, CLng(問う("pragma freelist_count")))
            ' The Profile table is not in 表 and keeps its standard row.
            Assert.Equal({"ok", "標準"}, {問う("pragma integrity_check"), 問う("select PROFILENAME from Profile")})
        End Using
    End Sub
End Class
