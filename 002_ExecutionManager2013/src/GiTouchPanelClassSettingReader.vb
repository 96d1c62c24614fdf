''' <summary>
''' タッチパネルデータの杭1本分の階層設定を読み込むクラス
''' </summary>
Public NotInheritable Class GiTouchPanelClassSettingReader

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

    ''' <summary>
    ''' 杭の階層設定を読み込む
    ''' </summary>
    ''' <returns>読み込めたレコード（エラーのものは含まない）、データがなければ空</returns>
    Public Function Read(ByVal datas As PileAndResults) As List(Of GiTouchPanelClassSettingRecrod)
        Dim records As New List(Of GiTouchPanelClassSettingRecrod)
        m_lastError = ""
        m_lastErrorRow = -1
        If datas.ClassSettings IsNot Nothing Then
            For i As Integer = 0 To datas.ClassSettings.Count - 1
                Dim r As New GiTouchPanelClassSettingRecrod()
                If r.Parse(datas.ClassSettings(i)) Then
                    records.Add(r)
                Else
                    setError(r.LastError, i + 1)
                End If
            Next
        End If
        Return records
    End Function

End Class
