''' <summary>
''' タッチパネルデータの杭1本分のデータ（階層データ・階層設定・多層データ・区間データ・自動運転柱状データ）を読み込むクラスの共通部分
''' </summary>
Public MustInherit Class GiTouchPanelSubReader(Of TRecord As New, TData)

    ''' <summary>
    ''' Only the first error of a Read is kept; later ones are ignored until Read resets this field.
    ''' </summary>
    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1

    ''' <summary>最初に発生したエラー内容</summary>
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    ''' <summary>最初に発生したエラーは何件目のデータか</summary>
    Public ReadOnly Property LastErrorRow() As Integer
        Get
            Return m_lastErrorRow
        End Get
    End Property

    Private Sub setError(ByVal msg As String, ByVal row As Integer)
        If m_lastError = "" Then
            m_lastError = msg
            m_lastErrorRow = row
        End If
    End Sub

    ''' <summary>読み込む一覧</summary>
    Protected MustOverride Function GetDatas(ByVal datas As PileAndResults) As List(Of TData)

    ''' <summary>
    ''' 1件をレコードに読み込む
    ''' </summary>
    ''' <param name="errorMessage">読めなかったときのレコードのエラー内容</param>
    Protected MustOverride Function Parse(ByVal rec As TRecord, ByVal data As TData, ByRef errorMessage As String) As Boolean

    ''' <summary>
    ''' 杭の一覧を読み込む
    ''' </summary>
    ''' <returns>読み込めたレコード（エラーのものは含まない）、データがなければ空</returns>
    Public Function Read(ByVal datas As PileAndResults) As List(Of TRecord)
        Dim records As New List(Of TRecord)
        ' Cleared on each call so a reused reader reports only errors from this read.
        m_lastError = ""
        m_lastErrorRow = -1
        ' The subclass chooses which of the pile's lists to read. Nothing counts as no data and
        ' gives an empty list with no error, whereas the file and panel readers flag an empty
        ' result.
        Dim list As List(Of TData) = GetDatas(datas)
        If list IsNot Nothing Then
            For i As Integer = 0 To list.Count - 1
                ' Each item gets a new record. A record that fails to parse is not added.
                Dim r As New TRecord()
                Dim err As String = ""
                If Parse(r, list(i), err) Then
                    records.Add(r)
                Else
                    ' The reported row is 1-based: a failure on the first item gives LastErrorRow
                    ' 1.
                    setError(err, i + 1)
                End If
            Next
        End If
        Return records
    End Function

End Class
