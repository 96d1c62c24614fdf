' Lists the data files in the folder path read from UserSetting, lets the user pick one, and hands
' the choice back to the caller. On load, every *.emdat and *.csv file there goes through
' CheckCSV, which reads it (decompressing it first if needed) into a one-entry summary. Each
' summary whose 判定 flag is True becomes a sheet row: site name, method, start and end dates,
' last-write time, bare file name and a delete cell. Rows can be sorted by header click, deleted
' together with their file, or opened in the shell properties dialog. OK, double-click and cancel
' set resultbutton and close the form; FormClosed turns it into a DialogResult, and the caller
' then reads the chosen name through GetValue.
Imports System.IO
Imports System.Collections.Generic
Imports EMData
Imports TELVOTOR.LanriVik.Common
Imports telvotor.lanrivik.control

Public Class CFSelectFieldForm

    ''' <summary>
    ''' Column indexes of the sheet. They are used directly as cell column arguments and compared
    ''' with ActivePosition.Column, so they must match the sheet's column order.
    ''' </summary>
    Private Enum sht_現場一覧_col
        現場名 = 0
        工法 = 1
        施工開始日 = 2
        施工終了日 = 3
        ファイル作成日時 = 4
        ファイル名 = 5
        削除ボタン = 6
    End Enum

    ''' <summary>
    ''' Column last sorted ascending, so that a second click on the same header in a row can clear
    ''' the sort.
    ''' </summary>
    Private oldcolumun As sht_現場一覧_col = Nothing

    ''' <summary>
    ''' Every header click first sorts ascending on that column. If the same column was clicked just
    ''' before, the sheet is sorted again with SortOrder.None and oldcolumun becomes -1. Example:
    ''' clicking column 2 twice gives ascending, then unsorted; a third click on it gives ascending
    ''' again.
    ''' </summary>
    Private Sub sht_現場一覧ColumnHeaders_HeadersClick(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ClickEventArgs)
        Dim si As New GrapeCity.Win.ElTabelleSheet.SortItem(e.Column, False, GrapeCity.Win.ElTabelleSheet.SortOrder.Asc)
        Dim SortItem(0) As GrapeCity.Win.ElTabelleSheet.SortItem
        SortItem(0) = si
        Me.sht_現場一覧.Sort(SortItem)

        If oldcolumun = e.Column Then
            Dim si2 As New GrapeCity.Win.ElTabelleSheet.SortItem(e.Column, False, GrapeCity.Win.ElTabelleSheet.SortOrder.None)
            Dim SortItem2(0) As GrapeCity.Win.ElTabelleSheet.SortItem
            SortItem2(0) = si2
            Me.sht_現場一覧.Sort(SortItem2)
            oldcolumun = -1
        Else
            oldcolumun = e.Column
        End If
    End Sub

    ''' <summary>
    ''' Closing through the title bar after a good load leaves NO, so it reports DialogResult.No. A
    ''' failed load reports Retry, which a caller can tell apart from a user cancel.
    ''' </summary>
    Private Sub CFSelectFieldForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Select Case resultbutton
            Case result.OK
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Case result.NO
                Me.DialogResult = Windows.Forms.DialogResult.No
            Case result.Load_Error
                Me.DialogResult = System.Windows.Forms.DialogResult.Retry
            Case Else
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Load overwrites this with NO at once, so only btn_OK and a double-click end with OK.
    ''' </summary>
    Private resultbutton As result = result.OK
    Private Enum result
        OK = 0
        NO = 1
        Load_Error = 2
    End Enum
    Private Sub CFSelectFieldForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        resultbutton = result.NO

        ' Wired here rather than through Handles, so header sorting is active only once loading
        ' starts.
        AddHandler sht_現場一覧.ColumnHeaders.HeaderClick, AddressOf sht_現場一覧ColumnHeaders_HeadersClick

        Try
            Dim loadpath As String = UserSetting.GetObject(True).CF新タッチパネル読込先
            Me.sts_message.Text = loadpath
            Dim DataFiles As New ArrayList


            Dim FileDateTime As Date = New Date()
            ' GetFiles throws if the folder is missing or the path is invalid; the Catch below
            ' then shows the message and closes with Load_Error. .emdat files are listed before
            ' .csv files.
            Dim Files() As String = System.IO.Directory.GetFiles(loadpath, "*.emdat")
            Dim Files2() As String = System.IO.Directory.GetFiles(loadpath, "*.csv")

            For i As Integer = 0 To Files.Length - 1 Step 1
                DataFiles.Add(Files(i))
            Next
            For i As Integer = 0 To Files2.Length - 1 Step 1
                DataFiles.Add(Files2(i))
            Next

            Me.sht_現場一覧.MaxRows = 0
            For i As Integer = 0 To DataFiles.Count() - 1 Step 1
                ' CheckCSV always returns one entry per file. Entries with 判定 False are skipped
                ' without any message.
                Dim check As List(Of CheckCSV項目) = CheckCSV(DataFiles.Item(i).ToString)
                For Each val As CheckCSV項目 In check
                    If val.判定 Then
                        FileDateTime = IO.File.GetLastWriteTime(DataFiles.Item(i))

                        sht_現場一覧.MaxRows += 1
                        sht_現場一覧(sht_現場一覧_col.現場名, sht_現場一覧.MaxRows - 1).Text = val.現場名
                        sht_現場一覧(sht_現場一覧_col.工法, sht_現場一覧.MaxRows - 1).Text = val.工法
                        sht_現場一覧(sht_現場一覧_col.施工開始日, sht_現場一覧.MaxRows - 1).Text = val.施工開始日
                        sht_現場一覧(sht_現場一覧_col.施工終了日, sht_現場一覧.MaxRows - 1).Text = val.施工終了日
                        sht_現場一覧(sht_現場一覧_col.ファイル作成日時, sht_現場一覧.MaxRows - 1).Text = FileDateTime
                        ' Only the bare file name is stored. Delete and file-info rebuild the full
                        ' path from sts_message.Text and the separator, so the status text must stay
                        ' equal to loadpath.
                        sht_現場一覧(sht_現場一覧_col.ファイル名, sht_現場一覧.MaxRows - 1).Text = DataFiles.Item(i).ToString().Replace(loadpath & IO.Path.DirectorySeparatorChar, "")
                        sht_現場一覧(sht_現場一覧_col.削除ボタン, sht_現場一覧.MaxRows - 1).Text = "削除"

                    End If
                Next
            Next

            ' A folder without any valid file counts as a load failure, not a cancel.
            If sht_現場一覧.MaxRows = 0 Then
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ResMessage.GetObject().GetMessage("新タッチパネルデータ読込_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                resultbutton = result.Load_Error
                Me.Close()
            End If

        Catch ex As System.Exception
            ' An exception from listing or from parsing any single file aborts the whole load,
            ' including files already shown.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            resultbutton = result.Load_Error

            Me.Close()
        End Try

        ' Reached on success and on the handled-error path alike, so the wait cursor is always
        ' cleared.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Summarises one data file as a one-element list. 判定 depends only on the position of the H
    ''' record. 現場名 comes from F, and 工法 and dates come from the P records. The StoreDataEntry
    ''' objects built along the way are not returned.
    ''' </summary>
    Private Function CheckCSV(ByVal path As String) As List(Of CheckCSV項目)


        Dim ここから As List(Of CheckCSV項目) = New List(Of CheckCSV項目)

        Dim isGzip As Boolean = False

        '一件でも間違いのデータがあったら全てのデータを読み込まない、というルールなので一行でも違う文字列があればそこで判定False
        Dim NewPath As String

        Try
            ' A plain file starts with "H,"; anything else is taken as gzip. If opening or reading
            ' throws, the exception is swallowed and isGzip stays False, so the file is read as
            ' plain text.
            Using sr As StreamReader = New StreamReader(path)
                Dim j As Char() = New Char(2) {}
                sr.Read(j, 0, 2)
                If j(0) = "H"c AndAlso j(1) = ","c Then
                    isGzip = False
                Else
                    isGzip = True
                End If
            End Using
        Catch ex As Exception
        End Try

        NewPath = path
        If isGzip Then
            ' The decompressed copy goes to a temp file, which the code deletes after reading.
            NewPath = System.IO.Path.GetTempFileName()
            TELVOTOR.LanriVik.Common.GZip.Decompress(path, NewPath)
        End If

        Dim CurrentStoreDataEntry As StoreDataEntry = Nothing
        Dim CurrentPileAndResults As PileAndResults = Nothing
        Dim line As String
        Dim 行数 As Integer = 0
        'CSVをロード
        Dim c As CheckCSV項目

        Dim 開始日付取得 As Boolean = True

        Using reader As New StreamReader(NewPath, ConstantValue.DefaultOutputEncoding)
            c = New CheckCSV項目
            c.判定 = False
            Do
                line = reader.ReadLine()
                If line Is Nothing Then
                    Exit Do
                End If

                行数 += 1

                'こんなことありうるの？？？
                If line.Length = 0 Then
                    Continue Do
                End If

                ' The first character is the record type; Substring(2) drops that letter and the
                ' comma after it. A one-character line of a known type makes Substring throw.
                Dim type As String = line.Substring(0, 1)

                Select Case type
                    Case "F"
                        CurrentStoreDataEntry = New StoreDataEntry()
                        CurrentStoreDataEntry.Field = New Field()
                        CurrentStoreDataEntry.Field.FromCSV(line.Substring(2))
                        c.現場名 = CurrentStoreDataEntry.Field.現場名
                    Case "P"
                        ' Starting a new P record moves the previous pile into the current entry.
                        If ((CurrentPileAndResults IsNot Nothing)) Then
                            CurrentStoreDataEntry.PilesAndResults.Add(CurrentPileAndResults)
                        End If
                        CurrentPileAndResults = New PileAndResults
                        Dim p As New Pile
                        p.現場 = CurrentStoreDataEntry.Field
                        p.現場ID = CurrentStoreDataEntry.Field.現場ID
                        p.FromCSV(line.Substring(2))
                        CurrentPileAndResults.Pile = p
                        CurrentPileAndResults.ExecutionResults = New List(Of ExecutionResult)
                        CurrentPileAndResults.SectionData = Nothing
                        CurrentPileAndResults.ClassDatas = Nothing

                        ' 工法 and 施工終了日 are overwritten on each P record, so they end up from the
                        ' last pile. 施工開始日 is taken only once, from the first. Example: with piles
                        ' dated 1/10–1/12 and 2/3–2/5, the row shows start 1/10 and end 2/5.
                        c.工法 = Pile.fun施工種別(p.施工種別)

                        If 開始日付取得 Then
                            c.施工開始日 = p.開始日
                            開始日付取得 = False
                        End If
                        c.施工終了日 = p.終了日
                    ' S, C, R, A, T and W records expect a preceding P record. Without one,
                    ' CurrentPileAndResults is Nothing and the access throws; the exception leaves
                    ' CheckCSV and is handled by Load's Catch.
                    Case "S"
                        Dim s = New SectionData
                        s.杭 = CurrentPileAndResults.Pile
                        s.杭ID = CurrentPileAndResults.Pile.杭ID
                        s.FromCSV(line.Substring(2))
                        CurrentPileAndResults.SectionData = s
                    Case "C"
                        If ((CurrentPileAndResults.ClassDatas Is Nothing)) Then
                            CurrentPileAndResults.ClassDatas = New List(Of ClassData)
                        End If
                        Dim c2 = New ClassData
                        c2.杭 = CurrentPileAndResults.Pile
                        c2.杭ID = CurrentPileAndResults.Pile.杭ID
                        c2.FromCSV(line.Substring(2))
                        CurrentPileAndResults.ClassDatas.Add(c2)
                    Case "R"
                        Dim e = New ExecutionResult
                        e.杭 = CurrentPileAndResults.Pile
                        e.杭ID = CurrentPileAndResults.Pile.杭ID
                        e.FromCSV(line.Substring(2))
                        CurrentPileAndResults.ExecutionResults.Add(e)
                    Case "A"
                        Dim a As New AutoOperationColumnar
                        a.杭 = CurrentPileAndResults.Pile
                        a.杭ID = CurrentPileAndResults.Pile.杭ID
                        a.FromCSV(line.Substring(2))
                        CurrentPileAndResults.AutoOperationColumnar = a
                    Case "T"
                        If ((CurrentPileAndResults.ClassSettings Is Nothing)) Then
                            CurrentPileAndResults.ClassSettings = New List(Of ClassSetting)
                        End If
                        Dim t = New ClassSetting
                        t.杭 = CurrentPileAndResults.Pile
                        t.杭ID = CurrentPileAndResults.Pile.杭ID
                        t.FromCSV(line.Substring(2))
                        CurrentPileAndResults.ClassSettings.Add(t)
                    Case "W"
                        If ((CurrentPileAndResults.MultilayerDatas Is Nothing)) Then
                            CurrentPileAndResults.MultilayerDatas = New List(Of MultilayerData)
                        End If
                        Dim w = New MultilayerData
                        w.杭 = CurrentPileAndResults.Pile
                        w.杭ID = CurrentPileAndResults.Pile.杭ID
                        w.FromCSV(line.Substring(2))
                        CurrentPileAndResults.MultilayerDatas.Add(w)
                    Case "H"
                        ' 行数 also counts blank lines, so H must be the very first physical line. A
                        ' later H line resets 判定 to False, and a file without H keeps False.
                        If 行数 = 1 Then
                            c.判定 = True
                        Else
                            c.判定 = False
                        End If
                End Select
            Loop
        End Using
        ' Removes only the temp copy, never the source file.
        If NewPath <> path Then File.Delete(NewPath)
        ここから.Add(c)

        Return ここから

    End Function

    ''' <summary>
    ''' Returns the bare file name of the active row, not a full path, so the caller has to join it
    ''' with the load folder.
    ''' </summary>
    Public Function GetValue() As String
        Dim column As Integer = sht_現場一覧_col.ファイル名
        Dim row As Integer = sht_現場一覧.ActivePosition.Row
        Return sht_現場一覧.Item(column, row).Text
    End Function

    ''' <summary>
    ''' Works from the sheet's ActivePosition rather than the event arguments, and acts only when
    ''' the active cell is in the delete column.
    ''' </summary>
    Private Sub sht_現場一覧_CellNotify(ByVal sender As System.Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles sht_現場一覧.CellNotify
        Dim 列 As Integer = sht_現場一覧.ActivePosition.Column
        Dim 行 As Integer = sht_現場一覧.ActivePosition.Row

        Select Case 列
            Case sht_現場一覧_col.削除ボタン
                If System.Windows.Forms.MessageBox.Show("選択している現場データを削除しますか？", "現場データ削除", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then
                    ' Rebuilds the folder from the status bar text, the same way the file-info
                    ' menu does.
                    Dim tpLoadPath As String = Me.sts_message.Text & IO.Path.DirectorySeparatorChar
                    Dim path As String = sht_現場一覧(sht_現場一覧_col.ファイル名, 行).Text
                    Try

                        File.Delete(tpLoadPath & path)
                        ' The row is removed only after File.Delete succeeds. On failure the row
                        ' stays and an error message is shown.
                        sht_現場一覧.RemoveRow(行)
                        sht_現場一覧.MaxRows -= 1
                        System.Windows.Forms.MessageBox.Show("現場データを削除しました", "現場データ削除")
                    Catch ex As Exception
                        System.Windows.Forms.MessageBox.Show("データ削除時にエラーが発生しました。", "現場データ削除")
                    End Try
                End If
        End Select
    End Sub

    Private Sub sht_現場一覧_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles sht_現場一覧.DoubleClick
        resultbutton = result.OK
        Me.Close()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        resultbutton = result.OK
        Me.Close()
    End Sub

    Private Sub btn_キャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_キャンセル.Click
        resultbutton = result.NO
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the Windows properties dialog for the selected file through shell32. Success or
    ''' failure is written only to the console.
    ''' </summary>
    Private Sub mnu_現場一覧_ファイル情報_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_現場一覧_ファイル情報.Click
        Dim 行 As Integer = sht_現場一覧.ActivePosition.Row
        Dim tpLoadPath As String = Me.sts_message.Text & IO.Path.DirectorySeparatorChar
        Dim path As String = tpLoadPath & sht_現場一覧(sht_現場一覧_col.ファイル名, 行).Text

        '２番目：表示される項目のビット指定
        If SHObjectProperties(IntPtr.Zero, SHOP_FILEPATH, path, String.Empty) Then
            System.Console.WriteLine("成功しました")
        Else
            System.Console.WriteLine("失敗しました")
        End If

        System.Console.WriteLine("終了するにはEnterキーを押してください")
        System.Console.ReadLine()
    End Sub

#Region "選択したファイル名のファイルプロパティを表示する"

    '選択した項目の種類
    Const SHOP_PRINTERNAME As UInteger = &H1 '1:プリンタ名(Printer object)
    ''' <summary>
    ''' Tells SHObjectProperties that the object name is a file system path.
    ''' </summary>
    Const SHOP_FILEPATH As UInteger = &H2 '2:ファイルパス(File system object)
    Const SHOP_VOLUMEGUID As UInteger = &H4 '3:ボリュームGUID(Drive object)

    'フォルダにあるファイルのプロパティを開く方法
    Declare Unicode Function SHObjectProperties Lib "shell32.dll" _
        (ByVal hwnd As IntPtr, _
        ByVal shopObjectType As UInteger, _
        ByVal pszObjectName As String, _
        ByVal pszPropertyPage As String) As Boolean

#End Region

End Class

''' <summary>
''' Summary of one parsed file. 判定 decides whether the file is listed; the other fields fill the
''' sheet row.
''' </summary>
Public Class CheckCSV項目

    Public 判定 As Boolean
    Public 工法 As String
    Public 現場名 As String
    Public 施工開始日 As String
    Public 施工終了日 As String

End Class
