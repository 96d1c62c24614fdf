' Reads a memory card through a device on the serial port from the user settings, then shows its
' last data address, how many data readers it found, and each reader's address and row count.
' Entries with a non-positive address or count are marked red and flip the diagnosis label to the
' error text. The save button appears only after a successful read and writes whatever the form
' currently shows to a text file.
Imports System.IO

Public Class NC2DumpForm

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click

        ' The form stays disabled with a wait cursor during the read, and both are restored after
        ' either the success path or the caught error.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Try
            Dim setting As UserSetting = UserSetting.GetObject(True)
            Dim dev As NC2DeviceExt = New NC2DeviceExt(setting.SerialPort)
            Dim mc As NC2MemoryCard = New NC2MemoryCard(dev)

            mc.Scan(Nothing)

            ' Correction runs only when the setting is on and at least one reader was found, so an
            ' empty card skips it.
            If setting.メモリカード読込不良補正 = True Then
                If mc.DataReaders.Count > 0 Then
                    mc.Correct()
                End If
            End If

            txt_最終アドレス.Text = mc.LastAddress.ToString("X8") & "H"

            Dim dlist As List(Of NC2DataReader) = mc.DataReaders
            txt_杭本数.Text = dlist.Count.ToString

            Dim jyutyu As Boolean = False
            Dim i As Integer = 0

            lvi_杭.Items.Clear()
            For Each dataReader As NC2DataReader In dlist
                i += 1
                Dim lvi As ListViewItem = lvi_杭.Items.Add(i.ToString())
                lvi.SubItems.Add(dataReader.ResultAddress.ToString("X8") & "H")
                lvi.SubItems.Add(dataReader.ResultNum.ToString())
                ' One bad entry marks the whole result as an error; for example, ResultNum 0 turns
                ' that row red and shows "エラーあり".
                If dataReader.ResultAddress <= 0 OrElse dataReader.ResultNum <= 0 Then
                    jyutyu = True
                    lvi.ForeColor = Color.Red
                End If
            Next dataReader

            If jyutyu = True Then
                lbl_診断結果.Text = "エラーあり"
                lbl_診断結果.ForeColor = Color.Red
            Else
                lbl_診断結果.Text = "エラーなし"
                lbl_診断結果.ForeColor = Color.Blue
            End If
            lbl_診断結果.Visible = True

            btn_結果を保存.Visible = True
        Catch ex As Exception
            ' Clearing the outputs and hiding the save button keeps stale results from an earlier
            ' read from being saved.
            txt_最終アドレス.Text = ""
            txt_杭本数.Text = ""
            lvi_杭.Items.Clear()
            lbl_診断結果.Visible = False
            btn_結果を保存.Visible = False
            MsgBox(ex.Message)
        End Try

        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_結果を保存.Click
        Dim ofd As New SaveFileDialog
        ofd.FileName = "nc2anal.txt"
        ofd.Filter = "Text(*.txt)|*.txt"
        If ofd.ShowDialog() = DialogResult.OK Then
            Try
                Using sw As New StreamWriter(ofd.FileName)
                    sw.WriteLine(String.Format("診断結果：{0}", lbl_診断結果.Text))
                    sw.WriteLine(String.Format("データ最終アドレス値：{0}", txt_最終アドレス.Text))
                    sw.WriteLine(String.Format("杭本数：{0}", txt_杭本数.Text))
                    For Each lvi As ListViewItem In lvi_杭.Items
                        ' Values come from the list view text, so the file matches the screen,
                        ' including the "H" suffix on addresses.
                        sw.WriteLine(String.Format("No.{0}" & vbTab & "アドレス：{1:X8}" & vbTab & "行数：{2}", lvi.Text, lvi.SubItems(1).Text, lvi.SubItems(2).Text))
                    Next lvi
                End Using
                MsgBox("保存しました。")
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
End Class
