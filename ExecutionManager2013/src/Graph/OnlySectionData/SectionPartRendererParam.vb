' Bundles the Graphics, target rectangle and section data that GraphImage passes to the
' SectionPartRenderer drawing methods. The values are set once in the constructor and only read
' afterwards.
Namespace Graph.OnlySectionData
    Public NotInheritable Class SectionPartRendererParam
        Private m_target As Graphics = Nothing
        Private m_region As Rectangle
        Private m_data As SectionPartData
        Public ReadOnly Property Target() As Graphics
            Get
                Return m_target
            End Get
        End Property
        Public ReadOnly Property Region() As Rectangle
            Get
                Return m_region
            End Get
        End Property
        Public ReadOnly Property Data() As SectionPartData
            Get
                Return m_data
            End Get
        End Property
        ''' <summary>
        ''' The Graphics is held by reference and not disposed here; GraphImage disposes it after
        ''' rendering, so a param must not be used beyond that point.
        ''' </summary>
        Public Sub New(ByVal g As Graphics, _
                       ByVal rect As Rectangle, _
                       ByVal data As SectionPartData _
                       )
            Me.m_target = g
            Me.m_region = rect
            Me.m_data = data
        End Sub
    End Class
End Namespace
