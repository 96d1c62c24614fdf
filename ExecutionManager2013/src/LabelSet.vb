''' <summary>ラベル(Head + Tail)文字列セット</summary>
''' <remarks>追加ヘッダー組み合わせ型の格納に使用</remarks>
Public NotInheritable Class LabelSet
    Private m_head As String = ""   '/*** ヘッダー部分 ***/
    Private m_tail As String = ""   '/*** ３から追加した部分 ***/
    ''' <summary>ヘッダー部分</summary>
    Public Property Head() As String
        Get
            Return m_head
        End Get
        Set(ByVal value As String)
            m_head = value
        End Set
    End Property
    ''' <summary>３から追加した部分</summary>
    Public Property Tail() As String
        Get
            Return m_tail
        End Get
        Set(ByVal value As String)
            m_tail = value
        End Set
    End Property
    ''' <summary>コンストラクタ</summary>
    Public Sub New(ByVal head As String, ByVal tail As String)
        ' Values are stored as passed, so Nothing can replace the empty-string defaults.
        m_head = head
        m_tail = tail
    End Sub
    ''' <summary>整形(Head+Tail)文字列化</summary>
    Public Overrides Function ToString() As String
        ' Plain concatenation with no separator: Head "A" and Tail "-3" give "A-3". A Nothing part
        ' counts as empty in VB string concatenation.
        Return m_head + m_tail
    End Function
End Class
