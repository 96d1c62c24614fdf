Imports System.IO
Imports System.Text

''' <summary>
''' CFカードのデータファイル(SA*.csv)を1行1レコードとして読み込むクラスの共通部分
''' </summary>
''' <remarks>1行目が見出し（先頭の項目が日付でない）ならそれを飛ばす</remarks>
Public MustInherit Class CFSubDataReader(Of TRecord As New)

    ''' <summary>
    ''' Keeps only the first error of a Read. setError ignores later messages until Read clears this
    ''' field again.
    ''' </summary>
    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1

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

    ''' <summary>
    ''' First error wins: once m_lastError is non-empty, later messages and rows are dropped, so
    ''' LastErrorRow points at the earliest problem.
    ''' </summary>
    Private Sub setError(ByVal msg As String, ByVal row As Integer)
        If m_lastError = "" Then
            m_lastError = msg
            m_lastErrorRow = row
        End If
    End Sub

    ''' <summary>
    ''' 1行をレコードに読み込む
    ''' </summary>
    ''' <param name="errorMessage">読めなかったときのレコードのエラー内容</param>
    Protected MustOverride Function Parse(ByVal rec As TRecord, ByVal line As String, ByRef errorMessage As String) As Boolean

    ''' <summary>
    ''' ファイルを読み込む
    ''' </summary>
    ''' <returns>読み込めたレコード（エラーの行は含まない）</returns>
    Public Function Read(ByVal filename As String) As List(Of TRecord)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim records As New List(Of TRecord)
        ' Reset on each call so one reader instance can read several files. Without it, an error
        ' left from an earlier file would hide every new one.
        m_lastError = ""
        m_lastErrorRow = -1

        Dim lineCount As Integer = 0
        Try
            Using sr As New StreamReader(filename, Encoding.GetEncoding(932))
                Do
                    Dim line As String = sr.ReadLine()
                    If line Is Nothing Then Exit Do
                    ' lineCount counts every physical line, blank ones included, so LastErrorRow
                    ' matches the line number in the file.
                    lineCount += 1
                    If line.Trim.Length = 0 Then Continue Do
                    Dim d As String = ""
                    If lineCount = 1 AndAlso Not DataTypeChecker.yy_MM_dd(StringProcessor.RemoveQuote(line.Split(","c)(0)).Trim, d) Then
                        '見出し
                        Continue Do
                    End If

                    ' Each line gets a new record. A record that fails to parse is discarded, so
                    ' the result never holds a half-read row.
                    Dim rec As New TRecord()
                    Dim err As String = ""
                    If Parse(rec, line, err) Then
                        records.Add(rec)
                    Else
                        setError(err, lineCount)
                    End If
                Loop
            End Using
        Catch ex As Exception
            ' An exception ends the whole read, whether it comes from opening the file or from
            ' parsing, and the records gathered so far are still returned. The row is -1 if it
            ' failed before any line was read.
            setError(String.Format(rm.GetMessage("CF_異常データ"), ex.Message), If(lineCount > 0, lineCount, -1))
        End Try

        ' An empty result always reports no data unless an earlier error exists. The row is at
        ' least 1, so an empty file reports row 1.
        If records.Count = 0 Then
            setError(rm.GetMessage("CF_データなし"), Math.Max(lineCount, 1))
        End If
        Return records
    End Function

End Class
