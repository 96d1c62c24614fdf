''' <summary>
''' タッチパネルデータ(.emdat/.csv)の杭1本分の施工データを読み込むクラス
''' </summary>
''' <remarks>
''' 号棟・杭番・日時がすべて0の行(ゼロデータ)は、Emdat機械不具合対応のとき直前の行の日時で補う。
''' 先頭行のゼロデータと、時刻が前の行より戻る行はエラーとして報告する（時刻の戻る行は残す）。
''' </remarks>
Public NotInheritable Class GiTouchPanelReader

    ''' <summary>
    ''' Holds only the first error of a Read. setError ignores later ones until Read resets the
    ''' fields.
    ''' </summary>
    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1
    ''' <summary>
    ''' Recomputed from the pile on every Read, so it always describes the most recently read pile.
    ''' </summary>
    Private m_withElectricCurrent As Boolean = False

    ''' <summary>最初に発生したエラー内容</summary>
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    ''' <summary>最初に発生したエラーは何行目の施工データか</summary>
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

    Private Sub setError(ByVal msg As String, ByVal row As Integer)
        If m_lastError = "" Then
            m_lastError = msg
            m_lastErrorRow = row
        End If
    End Sub

    ''' <summary>
    ''' 杭の施工データを読み込む
    ''' </summary>
    ''' <returns>読み込めたレコード（エラーの行は含まない）</returns>
    Public Function Read(ByVal datas As PileAndResults) As List(Of GiTouchPanelRecord)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim records As New List(Of GiTouchPanelRecord)
        m_lastError = ""
        m_lastErrorRow = -1
        m_withElectricCurrent = (datas.Pile.電流データ有り = Pile.電流.あり)

        ' prev is the last accepted record. Rows rejected by Parse, by an exception or as leading
        ' zero data never become prev.
        Dim prev As GiTouchPanelRecord = Nothing
        Dim prevDt As Date
        Dim row As Integer = 0
        If datas.ExecutionResults IsNot Nothing Then
            For Each er As ExecutionResult In datas.ExecutionResults
                ' row counts every ExecutionResult, including rejected ones, so LastErrorRow is a
                ' position in the original list.
                row += 1
                Dim rec As New GiTouchPanelRecord()
                Try
                    ' A parse failure or an exception drops only this row; reading goes on with
                    ' the next one.
                    If Not rec.Parse(datas.Pile, er, row) Then
                        setError(rec.LastError, row)
                        Continue For
                    End If
                Catch ex As Exception
                    setError(String.Format(rm.GetMessage("CF_異常データ"), ex.Message), row)
                    Continue For
                End Try

                ' Zero data with no accepted row before it has no time to borrow, so it is
                ' reported and dropped.
                If rec.ゼロデータ Then
                    If prev Is Nothing Then
                        setError(rm.GetMessage("CF_先頭行ゼロデータ"), row)
                        Continue For
                    End If
                    ' When the setting is off, zero-data rows are kept with their own date and
                    ' time.
                    If us.Emdat機械不具合対応 Then
                        rec.Set日時(prev)
                    End If
                End If

                Dim dt As Date
                ' If the text does not parse, dt stays Date.MinValue. For rows at 10:00,
                ' unparsable, 10:01, the middle row is flagged, and 10:01 passes because it is
                ' compared with MinValue.
                Date.TryParse(rec.日付 & " " & rec.時刻, dt)
                ' A time going backward is reported, but the row is still kept and becomes prev
                ' for the next comparison.
                If prev IsNot Nothing AndAlso dt < prevDt Then
                    setError(rm.GetMessage("CF_時刻順_不正"), row)
                End If
                records.Add(rec)
                prev = rec
                prevDt = dt
            Next
        End If

        ' An empty result reports no data unless an earlier error exists. The row is at least 1.
        If records.Count = 0 Then
            setError(rm.GetMessage("CF_データなし"), Math.Max(row, 1))
        End If
        Return records
    End Function

End Class
