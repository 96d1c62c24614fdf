' Renders a GraphDataSet into a new bitmap of the requested size. It clears the bitmap with the
' background colour from the user settings. It then asks GraphLayout for the header, footer and
' section rectangles and draws each part that is not Nothing with its renderer, in the order
' header, footer, section. A setting chooses whether the section is drawn in execution-tab form or
' normal form. The Graphics is disposed here, while the bitmap is returned to the caller.
Namespace Graph.OnlySectionData

    Public Class GraphImage
        Public Overloads Shared Function CreateBitmap(ByVal w As Integer, ByVal h As Integer, gds As GraphDataSet) As Bitmap
            Dim bmp As New Bitmap(w, h)
            Dim g As Graphics = Graphics.FromImage(bmp)
            Try
                Dim r As New Rectangle(0, 0, w, h)

                Dim setting As UserSetting = UserSetting.GetObject(True)
                g.Clear(setting.表示色_背景)

                ' The layout is measured with the same Graphics that draws, so the queried sizes
                ' match the drawn output.
                Dim result As GraphLayout.Result = GraphLayout.Create( _
                                g, _
                                r, _
                                gds.HeaderPartData, _
                                gds.SectionPartData, _
                                gds.FooterPartData _
                                )

                If gds.HeaderPartData IsNot Nothing Then
                    Dim _headerPartParam As New HeaderPartRenderer.RenderParam(g, result.HeaderPartRegion, gds.HeaderPartData)
                    HeaderPartRenderer.GetObject().Render(_headerPartParam)
                End If

                If gds.FooterPartData IsNot Nothing Then
                    Dim _footerPartParam As New FooterPartRenderer.RenderParam(g, result.FooterPartRegion, gds.FooterPartData)
                    FooterPartRenderer.GetObject().Render(_footerPartParam)
                End If

                If gds.SectionPartData IsNot Nothing Then
                    Dim _sectionP As SectionPartRenderer = SectionPartRenderer.GetObject()
                    Dim _sectionParam As New SectionPartRendererParam(g, result.SectionPartRegion, gds.SectionPartData)
                    ' SectionGraph_ExecutionTab selects between the two section drawing styles.
                    If setting.SectionGraph_ExecutionTab Then
                        _sectionP.Render_施工タブ形式(_sectionParam)
                        ' Leaving the Try with GoTo runs Finally first, so g is disposed before
                        ' the bitmap is returned. Both branches and the fall-through all reach the
                        ' same Return.
                        GoTo lastprocess
                    Else
                        _sectionP.Render(_sectionParam)
                        GoTo lastprocess
                    End If
                End If

            Finally
                g.Dispose()
            End Try

lastprocess:
            Return bmp
        End Function

    End Class
End Namespace
