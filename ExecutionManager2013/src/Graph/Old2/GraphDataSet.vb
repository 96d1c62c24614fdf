' Assembles the data for one graph from a pile and a list of execution results, split into header,
' line, detail and footer parts. The shared factory CreateFromMemory fills every part, and the
' properties only hand them out read-only. The detail part is filled only when the caller asks for
' it.
Namespace Graph.Old2
    Public NotInheritable Class GraphDataSet
        Private m_headerPartData As HeaderPartData
        Public ReadOnly Property HeaderPartData() As HeaderPartData
            Get
                Return Me.m_headerPartData
            End Get
        End Property
        Private m_linePartData As LinePartData
        Public ReadOnly Property LinePartData() As LinePartData
            Get
                Return Me.m_linePartData
            End Get
        End Property
        ''' <summary>
        ''' Stays Nothing when CreateFromMemory is called with withDetailPart False, so readers of
        ''' DetailPartData must allow for Nothing.
        ''' </summary>
        Private m_detailPartData As DetailPartData
        Public ReadOnly Property DetailPartData() As DetailPartData
            Get
                Return Me.m_detailPartData
            End Get
        End Property
        Private m_footerPartData As FooterPartData
        Public ReadOnly Property FooterPartData() As FooterPartData
            Get
                Return Me.m_footerPartData
            End Get
        End Property

        ''' <summary>
        ''' Every part is loaded from the same pile and receives the same forPrint flag. Only the
        ''' header, line and footer parts also receive ers.
        ''' </summary>
        Public Shared Function CreateFromMemory(ByVal pile As Pile, ByVal ers As List(Of ExecutionResult), ByVal par_現場名有無 As HeaderPartData.RepType, ByVal secd As SectionData, ByVal withDetailPart As Boolean, ByVal forPrint As Boolean, ByVal AGMExcelExport As Boolean) As GraphDataSet
            Dim result As New GraphDataSet

            Dim us As UserSetting = UserSetting.GetObject(True)

            result.m_headerPartData = New HeaderPartData
            result.m_headerPartData.LoadFromMemory(pile, ers, par_現場名有無, forPrint)

            If withDetailPart Then
                result.m_detailPartData = New DetailPartData
                result.m_detailPartData.LoadFromMemory(pile, forPrint)
            End If
            ' The line part comes from a shared factory rather than New plus LoadFromMemory. It
            ' alone receives the AGMExcelExport flag, and it is passed a decimal zero.
            result.m_linePartData = LinePartData.LoadFromMemory(pile, ers, secd, AGMExcelExport, 0D, forPrint)
            result.m_footerPartData = New FooterPartData
            result.m_footerPartData.LoadFromMemory(pile, ers, secd, forPrint)

            Return result
        End Function
    End Class
End Namespace
