Option Explicit On

Public Class MultiTree

#Region "Properties"
    ''' <summary>
    ''' 親MultiTree
    ''' </summary>
    ''' <remarks></remarks>
    Protected m_parent As MultiTree = Nothing
    ''' <summary>
    ''' 子マルチツリー
    ''' </summary>
    ''' <remarks></remarks>
    Protected m_children As New List(Of MultiTree)

    ''' <summary>
    ''' ツリーの内容
    ''' </summary>
    ''' <remarks></remarks>
    Protected m_value As Object = Nothing

    ''' <summary>
    ''' 親MultiTreeを取得/設定する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Parent() As MultiTree
        Get
            Return m_parent
        End Get
        Set(ByVal value As MultiTree)
            ' Setting Parent does not change either node's Children list, so both links must be
            ' kept consistent by the caller.
            m_parent = value
        End Set
    End Property

    ''' <summary>
    ''' 子のMultiTreeを取得する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Children() As List(Of MultiTree)
        Get
            ' The live list is returned, so adding to it attaches a child directly without setting
            ' that child's Parent.
            Return m_children
        End Get
    End Property


    ''' <summary>
    ''' ツリーの持つ内容を取得/設定する
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Value() As Object
        Get
            Return m_value
        End Get
        Set(ByVal newValue As Object)
            m_value = newValue
        End Set
    End Property

#End Region

    Public Function HasChild() As Boolean
        Return m_children.Count > 0
    End Function

    ''' <summary>
    ''' Visits in post-order: each child subtree is visited before the node itself. For root R with
    ''' children A (which has child A1) and B, deleg sees A1, A, B, R.
    ''' </summary>
    Private Sub _traverse(ByVal node As MultiTree, _
                          ByVal deleg As MultiTree.TraverseDelegate)

        ' The recursion assumes no node is its own descendant. A cycle in Children would recurse
        ' until the stack overflows.
        For Each child As MultiTree In node.Children
            _traverse(child, deleg)
        Next

        deleg.Invoke(node)
    End Sub

    Public Sub Traverse(ByVal deleg As MultiTree.TraverseDelegate)
        _traverse(Me, deleg)
    End Sub

    Public Delegate Sub TraverseDelegate(ByVal [this] As MultiTree)
End Class
