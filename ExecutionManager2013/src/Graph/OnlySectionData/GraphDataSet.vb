' Holds the header, section and footer data for one section graph, all built together by
' CreateFromMemory from a pile, its execution results and the measured section. The header and
' footer are always filled. The section part is filled only when section data is enabled in the
' user settings and a section is given; otherwise SectionPartData stays Nothing. GraphImage and
' GraphLayout check for that Nothing to skip the section region. The properties are read-only, so
' the factory is the only shown way to set the fields.
Namespace Graph.OnlySectionData

    ''' <summary>
    ''' このアプリケーションで使用するグラフデータの格納場所となるクラスです.
    ''' </summary>
    Public Class GraphDataSet
        ''' <summary>
        ''' セクションパートデータです.
        ''' </summary>
        Private m_sectionPartData As SectionPartData = Nothing
        ''' <summary>
        ''' ヘッダーパートデータです.
        ''' </summary>
        Private m_headerPartData As HeaderPartData
        ''' <summary>
        ''' フッターパートデータです.
        ''' </summary>
        Private m_footerPartData As FooterPartData

        ''' <summary>
        ''' セクションパートデータを取得します.
        ''' </summary>
        Public ReadOnly Property SectionPartData() As SectionPartData
            Get
                ' Nothing unless CreateFromMemory loaded it, so callers must test it before use.
                Return m_sectionPartData
            End Get
        End Property

        ''' <summary>
        ''' ヘッダーパートデータを取得します.
        ''' </summary>
        Public ReadOnly Property HeaderPartData() As HeaderPartData
            Get
                Return m_headerPartData
            End Get
        End Property
        ''' <summary>
        ''' フッターパートデータを取得します.
        ''' </summary>
        Public ReadOnly Property FooterPartData() As FooterPartData
            Get
                Return m_footerPartData
            End Get
        End Property

        ''' <summary>
        ''' 杭データ・実行データと計測したタイミングのセクション名を用いて, オブジェクトを生成します.
        ''' </summary>
        ''' <param name="p">計測した杭です.</param>
        ''' <param name="ers">杭に付随する施工データです.</param>
        ''' <param name="secd">計測したタイミング.</param>
        ''' <param name="forPrint">このデータの用途が印刷時のものであればtrue.</param>
        Public Shared Function CreateFromMemory( _
            ByVal p As Pile, _
            ByVal ers As System.Collections.Generic.List(Of ExecutionResult), _
            ByVal secd As SectionData, _
            ByVal par_現場名有無 As HeaderPartData.RepType, _
            ByVal forPrint As Boolean _
        ) As GraphDataSet
            ' Each call builds a fresh set, so parts are never shared between sets.
            Dim ret As New GraphDataSet

            Dim _headerPartData As New HeaderPartData
            _headerPartData.LoadFromMemory(p, ers, par_現場名有無, forPrint)
            ret.m_headerPartData = _headerPartData

            ' The setting is read once, at creation time, so changing it later does not alter a
            ' set that is already built.
            If UserSetting.GetObject(True).SectionDataEnabled AndAlso secd IsNot Nothing Then
                Dim _sectionPartData As New SectionPartData
                _sectionPartData.LoadFromMemory(p, ers, secd, forPrint)
                ret.m_sectionPartData = _sectionPartData
            End If

            ' The footer is loaded even when secd is Nothing or section data is off, and it
            ' receives secd exactly as passed in.
            Dim _footerPartData As New FooterPartData
            _footerPartData.LoadFromMemory(p, ers, secd, forPrint)
            ret.m_footerPartData = _footerPartData

            Return ret
        End Function
    End Class

End Namespace
