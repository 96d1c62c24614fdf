Imports System.IO
Imports System.Text

''' <summary>
''' CFカードの施工データファイル(ZL*.csv)を読み込むクラス
''' </summary>
''' <remarks>
''' 1行目は見出し（15列目が「電流」なら電流モード）、2行目からがデータ。
''' 項目の並びは現在のプロファイルの CF設定 による。
''' </remarks>
Public NotInheritable Class CFDataReader

    ''' <summary>見出しの回転トルク/電流の列</summary>
    Private Const COL_回転トルク_電流 As Integer = 14

    ''' <summary>
    ''' Read needs a current profile, whose CF設定 drives how CFDataRecord parses each line. It reads
    ''' the file in code page 932. The header line sets the current mode, and each later non-blank
    ''' line becomes a record. Lines that fail to parse, and leading zero lines, are dropped.
    ''' setError keeps only the first error, so LastError and LastErrorRow describe the earliest
    ''' problem even when later lines also fail.
    ''' </summary>
    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1
    Private m_withElectricCurrent As Boolean = False

    ''' <summary>最初に発生したエラー内容</summary>
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    ''' <summary>最初に発生したエラーは何行目か（行と関係ないエラーは -1）</summary>
    Public ReadOnly Property LastErrorRow() As Integer
        Get
            Return m_lastErrorRow
        End Get
    End Property
    ''' <summary>電流モードか</summary>
    Public ReadOnly Property WithElectricCurrent() As Boolean
        Get
            Return m_withElectricCurrent
        End Get
    End Property

    ''' <summary>
    ''' Later errors are ignored until Read resets the fields.
    ''' </summary>
    Private Sub setError(ByVal msg As String, ByVal row As Integer)
        If m_lastError = "" Then
            m_lastError = msg
            m_lastErrorRow = row
        End If
    End Sub

    ''' <summary>
    ''' ファイルを読み込む
    ''' </summary>
    ''' <param name="filename">施工データファイル</param>
    ''' <returns>読み込めたレコード（エラーの行は含まない）</returns>
    ''' <remarks>
    ''' 号棟・杭番・日時がすべて0の行(ゼロデータ)は、CF機械不具合対応のとき直前の行の日時で補う。
    ''' 先頭行のゼロデータと、時刻が前の行より戻る行はエラーとして報告する（時刻の戻る行は残す）。
    ''' </remarks>
    Public Function Read(ByVal filename As String) As List(Of CFDataRecord)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim records As New List(Of CFDataRecord)
        m_lastError = ""
        m_lastErrorRow = -1
        m_withElectricCurrent = False

        Dim pm As ProfileManager = ProfileManager.GetObject()
        If pm.CurrentProfile Is Nothing Then
            ' プロファイルが無効
            setError(rm.GetMessage("CF_プロファイルエラー"), -1)
            Return records
        End If
        Dim cfs As New CFSetting(pm.CurrentProfile.CF設定)
        Dim us As UserSetting = UserSetting.GetObject(True)

        Dim lineCount As Integer = 0
        Try
            Using sr As New StreamReader(filename, Encoding.GetEncoding(932))
                Dim prev As CFDataRecord = Nothing
                Dim prevDt As Date
                Do
                    Dim line As String = sr.ReadLine()
                    If line Is Nothing Then Exit Do
                    lineCount += 1

                    If lineCount = 1 Then
                        '見出し
                        Dim hs() As String = line.Split(","c)
                        ' Index 14 is the 15th column. Quotes are stripped before the check, and a
                        ' header with fewer columns stays in torque mode.
                        If hs.Length > COL_回転トルク_電流 AndAlso StringProcessor.RemoveQuote(hs(COL_回転トルク_電流)).Contains("電流") Then
                            m_withElectricCurrent = True
                        End If
                        Continue Do
                    End If
                    ' Blank lines still advance lineCount, so reported rows match file lines.
                    If line.Trim.Length = 0 Then Continue Do

                    Dim rec As New CFDataRecord()
                    If Not rec.Parse(line, cfs, lineCount) Then
                        setError(rec.LastError, lineCount)
                        Continue Do
                    End If

                    If rec.ゼロデータ Then
                        ' prev is the last accepted record, so a zero line that follows only
                        ' failed lines also counts as leading.
                        If prev Is Nothing Then
                            setError(rm.GetMessage("CF_先頭行ゼロデータ"), lineCount)
                            Continue Do
                        End If
                        If us.CF機械不具合対応 Then
                            ' With the setting off, the zero record is kept with its zero date and
                            ' time.
                            rec.Set日時(prev)
                        End If
                    End If

                    Dim dt As Date
                    ' An unparsable date and time leaves dt at Date.MinValue, which is reported as
                    ' going back whenever a previous one parsed.
                    Date.TryParse(rec.日付 & " " & rec.時刻, dt)
                    If prev IsNot Nothing AndAlso dt < prevDt Then
                        setError(rm.GetMessage("CF_時刻順_不正"), lineCount)
                    End If
                    ' An out-of-order row is kept and becomes prev. For times 10:00, 09:00, 09:30
                    ' only the 09:00 row is reported.
                    records.Add(rec)
                    prev = rec
                    prevDt = dt
                Loop
            End Using
        Catch ex As Exception
            ' Records read before the exception are kept. The row is the last line reached, or -1
            ' when none was read.
            setError(String.Format(rm.GetMessage("CF_異常データ"), ex.Message), If(lineCount > 0, lineCount, -1))
        End Try

        If records.Count = 0 Then
            ' Only applies when no earlier error exists. An empty file or a header-only file
            ' reports row 1.
            setError(rm.GetMessage("CF_データなし"), Math.Max(lineCount, 1))
        End If
        Return records
    End Function

End Class
