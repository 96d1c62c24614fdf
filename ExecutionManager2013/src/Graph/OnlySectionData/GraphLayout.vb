' Splits the drawing rectangle into header, footer and section regions. An outer margin shrinks
' the rectangle first. The header then takes its queried height from the top, and the footer takes
' its queried height from the bottom plus a margin gap. The section gets the remaining height,
' shrunk again by the margin, at its queried width, centred horizontally. A part passed as Nothing
' leaves its region as an empty Rectangle.
Namespace Graph.OnlySectionData

    ''' <summary>
    ''' セクショングラフを描画するにあたり, 描画の為の各種設定を行うクラスです.
    ''' ヘッダーパート, フッターパートにおいては描画エリア(RECT領域)を, セクションパートにおいては各施工毎の領域(RECT, つまり１行あたりの高さや幅)を設定します.
    ''' </summary>
    Public Class GraphLayout

        Private Const MARGIN As Integer = 10
        Private Const INTERVAL_MARGIN As Integer = 10

        ''' <summary>
        ''' Fields for parts that were Nothing keep the default all-zero Rectangle.
        ''' </summary>
        Public Class Result
            Public HeaderPartRegion As Rectangle
            Public SectionPartRegion As Rectangle
            Public FooterPartRegion As Rectangle
        End Class

        Public Overloads Shared Function Create( _
                    ByVal g As Graphics, _
                    ByVal rect As Rectangle, _
                    ByVal headerDat As HeaderPartData _
                    , ByVal sectionDat As SectionPartData _
                    , ByVal footerDat As FooterPartData _
                    ) As Result

            Dim ret As New Result
            Dim tmpRect As Rectangle = rect

            ' A negative inflate shrinks each side by 10; for example, 800x600 at the origin
            ' becomes (10,10,780,580).
            tmpRect.Inflate(-MARGIN, -MARGIN)

            If headerDat IsNot Nothing Then
                Dim requiredHeight = HeaderPartRenderer.GetObject.QueryHeight(g, headerDat, tmpRect)
                ret.HeaderPartRegion = New Rectangle( _
                    tmpRect.Left, _
                    tmpRect.Top, _
                    tmpRect.Width, _
                    requiredHeight _
                    )
                '他の領域を定義
                tmpRect = New Rectangle(tmpRect.Left, tmpRect.Top + requiredHeight, tmpRect.Width, tmpRect.Height - requiredHeight)
            End If

            ' The footer is placed after the header has been cut off; with a header height of 50,
            ' tmpRect is (10,60,780,530), and a footer of 40 sits at top 590-40=550.
            If footerDat IsNot Nothing Then
                Dim requiredHeight = FooterPartRenderer.GetObject.QueryHeight(g, footerDat, tmpRect)
                ret.FooterPartRegion = New Rectangle( _
                    tmpRect.Left, _
                    tmpRect.Bottom - requiredHeight, _
                    tmpRect.Width, _
                    requiredHeight _
                    )

                ' The remaining height loses the footer plus a MARGIN gap: 530-40-10=480, giving
                ' (10,60,780,480).
                tmpRect = New Rectangle(tmpRect.Left, tmpRect.Top, tmpRect.Width, tmpRect.Height - requiredHeight - MARGIN)
            End If

            If sectionDat IsNot Nothing Then
                '幅決定
                Dim _section As SectionPartRenderer = SectionPartRenderer.GetObject()

                ' Shrinks the section area by another 10 on each side, giving (20,70,760,460) in
                ' the running example.
                tmpRect.Inflate(-MARGIN, -MARGIN)

                Dim requiredWidth As Integer = _section.QueryWidth(g, sectionDat)
                Dim requiredHeight As Integer = tmpRect.Height
                ' The / yields a Double that is rounded to Integer on assignment; for a width of
                ' 500, (760-500)/2=130, so the left edge is 150. A section wider than the space
                ' gives a negative skip.
                Dim MARGIN_LEFTSKIP As Integer = (tmpRect.Width - requiredWidth) / 2

                ret.SectionPartRegion = New Rectangle( _
                        tmpRect.Left + MARGIN_LEFTSKIP, _
                        tmpRect.Top, _
                        requiredWidth, _
                        requiredHeight _
                    )
            End If

            Return ret

        End Function

    End Class

End Namespace
