''' <summary>
''' Holds two untyped slots, Left and Right. Putting BinaryTree instances in these slots builds a
''' tree, and its leaves can be any other objects. ToString lists the leaves depth-first, left
''' before right, one per line, and indents each by two spaces per nesting level. Empty slots are
''' skipped.
''' </summary>
Public Class BinaryTree
    Private m_left As Object = Nothing
    Public Property Left() As Object
        Get
            Return m_left
        End Get
        Set(ByVal value As Object)
            m_left = value
        End Set
    End Property

    Private m_right As Object = Nothing
    Public Property Right() As Object
        Get
            Return m_right
        End Get
        Set(ByVal value As Object)
            m_right = value
        End Set
    End Property

    Public Sub New()
        MyClass.New(Nothing, Nothing)
    End Sub

    Public Sub New(ByVal left As Object, ByVal right As Object)
        Me.m_left = left
        Me.m_right = right
    End Sub

    ''' <summary>
    ''' Nested trees print nothing of their own; only leaves produce text. For example, New
    ''' BinaryTree("a", New BinaryTree("b", Nothing)) gives two spaces and "a", then four spaces and
    ''' "b", each followed by a newline.
    ''' </summary>
    Private Function _to_string_traverse(ByVal parent As BinaryTree, ByVal level As Integer) As String
        Dim result As String = ""
        If parent.m_left IsNot Nothing Then
            ' The type test is an exact match. A subclass of BinaryTree is therefore not recursed
            ' into; it is printed on one line through its own ToString.
            If parent.m_left.GetType Is GetType(BinaryTree) Then
                result += _to_string_traverse(CType(parent.m_left, BinaryTree), level + 1)
            Else
                result += Space(level * 2) + parent.m_left.ToString + vbNewLine
            End If
        End If
        If parent.m_right IsNot Nothing Then
            If parent.m_right.GetType Is GetType(BinaryTree) Then
                result += _to_string_traverse(CType(parent.m_right, BinaryTree), level + 1)
            Else
                result += Space(level * 2) + parent.m_right.ToString + vbNewLine
            End If
        End If

        Return result
    End Function

    Overrides Function ToString() As String
        Return _to_string_traverse(Me, 1)
    End Function

End Class
