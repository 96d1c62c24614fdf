' Exports a pile's execution results as CSV files with quoted, space-padded columns. The
' folder-level Generate loads every pile of a site and skips those whose Revision is 1. It calls
' the file-level Generate for each remaining pile, which writes a header and one line per result.
Imports TELVOTOR.LanriVik.Common

Public Class ZLFile
    ''' <summary>
    ''' The two headers differ only in the speed column name and in the fifteenth column, current
    ''' versus torque. The header chosen must match the branch that writes each row's fifteenth
    ''' value.
    ''' </summary>
    Const Header_Current As String = """日付"",""時刻"",""号棟"",""杭番"",""年"",""月日"",""時"",""分秒"",""深度"",""昇降速度"",""瞬時流量"",""積算流量"",""回転数"",""積算回転"",""電流"",""圧入力"""
    Const Header_Normal As String = """日付"",""時刻"",""号棟"",""杭番"",""年"",""月日"",""時"",""分秒"",""深度"",""ﾌｨｰﾄﾞ速度"",""瞬時流量"",""積算流量"",""回転数"",""積算回転"",""回転ﾄﾙｸ"",""圧入力"""

    ''' <summary>
    ''' 内容生成
    ''' </summary>
    ''' <param name="filename">ファイル名</param>
    ''' <param name="pile">杭データ</param>
    ''' <param name="results">実行結果データ</param>
    ''' <remarks></remarks>
    Public Sub Generate(filename As String, pile As Pile, results As List(Of ExecutionResult))
        ' Code page 932 writes Shift_JIS text, and the False argument overwrites any existing
        ' file.
        Using writer As New System.IO.StreamWriter(filename, False, System.Text.Encoding.GetEncoding(932))
            '見出し出力
            If pile.電流データ有り = Pile.電流.あり Then
                writer.WriteLine(Header_Current)
            Else
                writer.WriteLine(Header_Normal)
            End If
            'データ出力
            For Each result In results
                writer.Write(String.Format("""{0}"",", VB2.RightB(result.日付, 8)))                                          '日付
                writer.Write(String.Format("""{0}"",", result.時間))                                          '時刻
                ' Composite widths such as {0, 4} right-align by padding with spaces but never cut
                ' longer values, so a column grows past its width when the data does.
                writer.Write(String.Format("""{0, 4}"",", pile.号棟))                                '号棟
                writer.Write(String.Format("""{0, 4}"",", pile.杭番))                                '杭番
                ' The year column is the numeric value of the leading part of 日付 minus 2000; for
                ' example, 2013 gives 13.
                writer.Write(String.Format("""{0, 2}"",", Val(VB2.LeftB(result.日付, 4)) - 2000))                '年
                writer.Write(String.Format("""{0, 2}{1}"",", Val(VB2.MidB(result.日付, 6, 2)), VB2.MidB(result.日付, 9, 2)))    '月日
                writer.Write(String.Format("""{0, 2}"",", Val(VB2.LeftB(result.時間, 2))))         '時
                writer.Write(String.Format("""{0, 2}{1}"",", Val(VB2.MidB(result.時間, 4, 2)), VB2.MidB(result.時間, 7, 2)))     '分秒
                ' Depth is multiplied by 100 and rounded with CInt, which rounds halves to even.
                ' For example, 12.345 m becomes 1234 and is written as " 1234" in width 5.
                writer.Write(String.Format("""{0, 5}"",", CInt(result.深度 * 100)))                 '深度
                writer.Write(String.Format("""{0, 4}"",", CInt(result.フィード速度)))               'フィード速度
                writer.Write(String.Format("""{0, 3}"",", CInt(result.瞬時流量)))               '瞬時流量
                writer.Write(String.Format("""{0, 5}"",", CInt(result.積算流量)))               '積算流量
                writer.Write(String.Format("""{0, 3}"",", CInt(result.回転数)))               '回転数
                writer.Write(String.Format("""{0, 5}"",", CInt(result.積算回転数)))               '積算回転
                ' Current is written unscaled. Torque and, on the last column, 圧入力 are multiplied
                ' by 100 before rounding.
                If pile.電流データ有り = Pile.電流.あり Then
                    writer.Write(String.Format("""{0, 5}"",", CInt(result.電流)))  '電流
                Else
                    writer.Write(String.Format("""{0, 5}"",", CInt(result.回転トルク * 100)))  '回転トルク
                End If
                writer.WriteLine(String.Format("""{0, 5}""", CInt(result.圧入力 * 100)))  '圧入力
            Next
        End Using
    End Sub

    ''' <summary>
    ''' フォルダ以下の杭を全て出力する
    ''' </summary>
    ''' <param name="foldername">フォルダ名</param>
    ''' <param name="field">現場データ</param>
    ''' <remarks></remarks>
    Public Sub Generate(foldername As String, field As Field)
        Dim dmed As DataMediator = DataMediator.GetObject()
        Dim piles = dmed.LoadPiles(field)
        Dim counter = 1
        For Each pile In piles
            '再施工の杭以外を対象とする
            If pile.Revision <> 1 Then
                Dim filename As String = System.IO.Path.Combine(foldername, String.Format("ZL{0:D5}.CSV", counter))
                Dim results = dmed.LoadExecutionResults(pile)
                Me.Generate(filename, pile, results)
                counter = counter + 1
            End If
        Next
    End Sub
End Class
