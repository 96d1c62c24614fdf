''' <summary>
''' 入力補完の候補（登録済みの現場の現場名・住所・備考）
''' </summary>
Public NotInheritable Class AutoComplite

    ''' <summary>
    ''' Lazily creates a single shared instance. Words rebuilds its list on every read from
    ''' DataMediator.LoadFields, taking each field's trimmed 現場名, 住所 and 備考.
    ''' </summary>
    Private Shared m_instance As AutoComplite

    Public Shared Function GetObject() As AutoComplite
        If m_instance Is Nothing Then
            m_instance = New AutoComplite()
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' 候補の一覧。読むたびにデータベースから集め直す（重複と空は除く）。
    ''' </summary>
    Public ReadOnly Property Words() As List(Of String)
        Get
            Dim ret As New List(Of String)
            Dim fields As List(Of Field) = DataMediator.GetObject().LoadFields()
            If fields IsNot Nothing Then
                For Each f As Field In fields
                    For Each w As String In New String() {f.現場名, f.住所, f.備考}
                        ' Duplicates are checked on the trimmed, case-sensitive text, so " A" and
                        ' "A" count once and first appearance sets order.
                        If w IsNot Nothing AndAlso w.Trim.Length > 0 AndAlso Not ret.Contains(w.Trim) Then
                            ret.Add(w.Trim)
                        End If
                    Next
                Next
            End If
            Return ret
        End Get
    End Property

    Private Sub New()
    End Sub

End Class
