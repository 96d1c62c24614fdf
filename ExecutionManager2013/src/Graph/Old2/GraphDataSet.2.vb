' Builds the data for a measurement graph and draws it into a bitmap or metafile.
' LinePartData.LoadFromMemory turns execution results into one series per graph column enabled in
' the user settings, and can also build section data whose tick scale is matched to the depth
' axis. GraphImage asks GraphLayout to split the canvas into header, footer, legend and plot
' regions, then hands each region to its renderer. DetailPartRenderer draws the legend, with one
' sample line and label per detail row, and it also reports the legend's size for layout.
Option Explicit On
Option Strict On


Namespace Graph.Old2

''' <summary>
''' Holds the plotted series and the optional section data; both are filled only by LoadFromMemory.
''' </summary>
Public NotInheritable Class LinePartData
    Public Sub New()
    End Sub

    Private _lines As New List(Of LinePartDataPart)
    Public ReadOnly Property Lines() As List(Of LinePartDataPart)
        Get
            Return _lines
        End Get
    End Property

    Private _section As SectionPartData = Nothing
    Public ReadOnly Property Section() As SectionPartData
        Get
            Return Me._section
        End Get
    End Property

    ''' <summary>
    ''' Adds one LinePartDataPart per enabled setting, each loaded from the same results with the
    ''' same fixMaxDepth and forPrint. Depth is added first when enabled, which the section
    ''' alignment below relies on.
    ''' </summary>
    Public Shared Function LoadFromMemory(ByVal p As Pile, ByVal ers As List(Of ExecutionResult), _
        ByVal secd As SectionData, ByVal AGMExcelExport As Boolean, _
        Optional ByVal fixMaxDepth As Decimal = 0, Optional ByVal forPrint As Boolean = False) As LinePartData

        Dim ret As New LinePartData
        Dim os As UserSetting = UserSetting.GetObject(True)

        '深度
        If os.グラフ_深度 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.深度, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        'フィード速度
        If os.グラフ_フィード速度 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.フィード速度, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '瞬時流量
        If os.グラフ_瞬時流量 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.瞬時流量, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '積算流量
        If os.グラフ_積算流量 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.積算流量, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '回転数 (瞬時)
        If os.グラフ_回転数 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.回転数, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '積算回転数 (瞬時)
        If os.グラフ_積算回転数 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.積算回転数, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '回転トルク
        If os.グラフ_回転トルク AndAlso p.電流データ有り = Pile.電流.なし Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.回転トルク, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '電流
        If os.グラフ_電流 AndAlso p.電流データ有り = Pile.電流.あり Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.電流, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        '圧入力
        If os.グラフ_圧入力 Then
            Dim lpdp As New LinePartDataPart
            lpdp.LoadFromMemory(ers, LinePartDataPart.ColumnT.圧入力, fixMaxDepth, forPrint)
            ret._lines.Add(lpdp)
        End If

        'セクション
        If os.SectionDataEnabled AndAlso os.印刷_グラフ_区間データも描画 AndAlso
            secd IsNot Nothing AndAlso Not AGMExcelExport Then

            ' Section data is built only when section data and section printing are enabled, secd
            ' is given, and the call is not for AGM Excel export.
            ret._section = New SectionPartData
            ret._section.LoadFromMemory(p, ers, secd, forPrint)

            '深度
            If os.グラフ_深度 Then
                ' Index 0 is the depth series here because depth is added first whenever its
                ' setting is on and the list is not sorted until the end.
                Dim lp As LinePartDataPart = ret._lines(0)
                Dim baseInterval As Decimal = CType(lp.YCoordInterval, Decimal)
                ' Counts how many depth intervals cover the maximum Y, rounding up on the next
                ' line; for example, with interval 5 and max 12, 12 \ 5 = 2, and 10 < 12 gives 3,
                ' so sectionMax is 15.
                Dim count As Integer = CType(CLng(lp.MaxValueSet.Y) \ CLng(baseInterval), Integer)
                If baseInterval * count < lp.MaxValueSet.Y Then count += 1
                'セクション描画とズレ防止のため目盛個数の少なくとも深度と同じ数にする。
                If count = 0 Then count += 1
                ' Both axes should end on the same value. If depth reaches further, the section
                ' tick count grows to ceiling(sectionMax / interval): with section interval 2 and
                ' 5 ticks (10), 15 > 10 gives 8 ticks. Otherwise the depth maximum is raised to
                ' the section total.
                Dim sectionMax As Decimal = baseInterval * count
                Dim sectionCounts As Decimal = ret._section.目盛間隔m * CType(ret._section.目盛個数, Decimal)
                If sectionMax > sectionCounts Then
                    ret._section.目盛個数 = CType(Math.Ceiling(sectionMax / ret._section.目盛間隔m), Integer)
                Else
                    lp.MaxValueSet.Y = sectionCounts
                End If
            End If
        End If

        ' Reorders the series by LinePartDataPart's own ordering, after the index-0 depth lookup
        ' is done.
        ret._lines.Sort()
        Return ret
    End Function
End Class

''' <summary>
''' Measures and draws the legend, one row per detail with a sample line in the detail's pen and its
''' label beside it.
''' </summary>
Public NotInheritable Class DetailPartRenderer

    Private Shared m_instance As DetailPartRenderer = Nothing

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Creates the shared instance on the first call and returns it on later calls.
    ''' </summary>
    Public Shared Function GetObject() As DetailPartRenderer
        If m_instance Is Nothing Then
            m_instance = New DetailPartRenderer
        End If
        Return m_instance
    End Function

    ''' <summary>
    ''' Returns two widths: element 0 is the sample line plus gap, and element 1 is the measured
    ''' width of the label with the most characters plus gap. The longest label is chosen by
    ''' character count, not by measured width. Details must not be empty, or strMaxTmp stays
    ''' Nothing; GraphLayout calls this only when Count &gt; 0.
    ''' </summary>
    Public Function QueryWidth(ByVal g As Graphics, ByVal data As DetailPartData) As Integer()
        Dim ret(1) As Integer
        ret(0) = data.SampleLineWidth + data.XGap

        Dim strMaxTmp As DetailPartData.DetailPart = Nothing
        For Each dp As DetailPartData.DetailPart In data.Details
            If strMaxTmp Is Nothing Then
                strMaxTmp = dp
            ElseIf dp.ラベル.Length > strMaxTmp.ラベル.Length Then
                strMaxTmp = dp
            End If
        Next
        Dim sz As SizeF = g.MeasureString(strMaxTmp.ラベル, strMaxTmp.ラベルフォント)

        ret(1) = CType(sz.Width + data.XGap, Integer)

        Return ret
    End Function

    ''' <summary>
    ''' Sums each label's measured height plus YGap, converting to Integer after every addition.
    ''' </summary>
    Public Function QueryHeight(ByVal g As Graphics, ByVal data As DetailPartData) As Integer
        Dim ret As Integer = 0

        For Each dp As DetailPartData.DetailPart In data.Details
            Dim sz As SizeF = g.MeasureString(dp.ラベル, dp.ラベルフォント)
            ret = CType(ret + (sz.Height + data.YGap), Integer)
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Splits the region height evenly into rows; for example, a height of 60 with 3 details gives
    ''' 20 per row. The line and text are centred vertically in each row. The integer division needs
    ''' at least one detail, which GraphImage checks.
    ''' </summary>
    Public Sub Render(ByVal rp As RenderParam)
        Dim rd As Rectangle = rp.Region
        Dim current_y As Integer = rd.Top
        Dim one As Integer = rd.Height \ rp.Data.Details.Count
        For Each dp As DetailPartData.DetailPart In rp.Data.Details
            ' A brush and pen are created and disposed for each row, from that detail's colour,
            ' width and line style.
            Using sb As New SolidBrush(dp.ラベル色), pn As Pen = TELVOTOR.LanriVik.Control.SuperPen.Create(dp.線幅, dp.線色, dp.線種)
                rd = rp.Region
                Dim pl As New Point(rd.Left, CType(current_y + one / 2, Integer))
                Dim pa As New Point(pl.X + rp.Data.SampleLineWidth, pl.Y)
                rp.Target.DrawLine(pn, pl.X, pl.Y, pa.X, pa.Y)

                Dim sz As SizeF = rp.Target.MeasureString(dp.ラベル, dp.ラベルフォント)
                Dim tx As Integer = pa.X + rp.Data.XGap
                Dim ty As Integer = CType(current_y + (one - sz.Height) / 2.0F, Integer)
                rp.Target.DrawString(dp.ラベル, dp.ラベルフォント, sb, tx, ty)
                current_y += one
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Bundles the target surface, the region to draw into and the legend data for one Render call.
    ''' </summary>
    Public NotInheritable Class RenderParam
        Public Sub New(ByVal g As Graphics, ByVal rect As Rectangle, ByVal data As DetailPartData)
            Me.m_target = g
            Me.m_region = rect
            Me.m_data = data
        End Sub

        Private m_target As Graphics = Nothing
        Public ReadOnly Property Target() As Graphics
            Get
                Return m_target
            End Get
        End Property

        Private m_region As Rectangle
        Public ReadOnly Property Region() As Rectangle
            Get
                Return m_region
            End Get
        End Property

        Private m_data As DetailPartData
        Public ReadOnly Property Data() As DetailPartData
            Get
                Return m_data
            End Get
        End Property
    End Class
End Class

Public NotInheritable Class GraphImage
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Clears to the background colour, computes the layout once, then renders the header, footer,
    ''' legend and plot, skipping any part whose data is missing or empty. Only the plot renderer
    ''' receives selectedPointIndex.
    ''' </summary>
    Private Shared Sub _createImage(ByVal image As Image, ByVal w As Integer, ByVal h As Integer, _
        ByVal gds As GraphDataSet, ByVal selectedPointIndex As Integer)

        Dim rect As New Rectangle(0, 0, w, h)
        Using g As Graphics = Graphics.FromImage(image)
            Dim os As UserSetting = UserSetting.GetObject(True)
            g.Clear(os.表示色_背景)
            Dim result As GraphLayout.Result = GraphLayout.Create(g, rect, _
                gds.HeaderPartData, gds.LinePartData, gds.DetailPartData, gds.FooterPartData)
            If gds.HeaderPartData IsNot Nothing Then
                Dim rp As HeaderPartRenderer.RenderParam = New HeaderPartRenderer.RenderParam(g, result.HeaderPartRegion, gds.HeaderPartData)
                HeaderPartRenderer.GetObject().Render(rp)
            End If

            If gds.FooterPartData IsNot Nothing Then
                Dim rp As FooterPartRenderer.RenderParam = New FooterPartRenderer.RenderParam(g, result.FooterPartRegion, gds.FooterPartData)
                FooterPartRenderer.GetObject().Render(rp)
            End If

            If gds.DetailPartData IsNot Nothing AndAlso 0 < gds.DetailPartData.Details.Count Then
                Dim rp As DetailPartRenderer.RenderParam = New DetailPartRenderer.RenderParam(g, result.DetailPartRegion, gds.DetailPartData)
                DetailPartRenderer.GetObject().Render(rp)
            End If

            If gds.LinePartData IsNot Nothing AndAlso 0 < gds.LinePartData.Lines.Count Then
                With LinePartRenderer.GetObject()
                    Dim rp As LinePartRenderer.RenderParam = New LinePartRenderer.RenderParam(g, result.LinePartRegion, gds.LinePartData, selectedPointIndex)
                    .Render(rp)
                End With
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Returns Nothing when either size is zero, otherwise a new bitmap that the caller must
    ''' dispose.
    ''' </summary>
    Public Shared Function CreateBitmap(ByVal w As Integer, ByVal h As Integer, ByVal gds As GraphDataSet, _
        Optional ByVal selectedPointIndex As Integer = -1) As Bitmap

        If (w = 0) Or (h = 0) Then Return Nothing

        Dim bmp As New Bitmap(w, h)
        _createImage(bmp, w, h, gds, selectedPointIndex)
        Return bmp
    End Function

    ''' <summary>
    ''' The metafile is referenced to refDC and framed in pixels at the requested size.
    ''' </summary>
    Public Shared Function CreateMetafile(ByVal refDC As System.IntPtr, ByVal w As Integer, ByVal h As Integer, ByVal gds As GraphDataSet, _
        Optional ByVal selectedPointIndex As Integer = -1) As Imaging.Metafile

        If (w = 0) Or (h = 0) Then Return Nothing

        Dim mf As New Imaging.Metafile(refDC, New Rectangle(0, 0, w, h), Imaging.MetafileFrameUnit.Pixel)

        _createImage(mf, w, h, gds, selectedPointIndex)
        Return mf
    End Function

End Class
Public NotInheritable Class GraphLayout

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Works inside rect shrunk by 10 px per side. The header is taken from the top, the footer
    ''' from the bottom with a 10 px gap, the legend is placed bottom-right with a 10 px gap to its
    ''' left, and the plot gets the rest. Example: 800x600 with header 50, footer 40 and legend
    ''' 150x100 gives plot (10,60,620,480) and legend (640,440,150,100).
    ''' </summary>
    Public Shared Function Create(ByVal g As Graphics, ByVal rect As Rectangle, _
        ByVal headerDat As HeaderPartData, ByVal lineDat As LinePartData, ByVal detailDat As DetailPartData, _
        ByVal footerDat As FooterPartData) As Result

        Dim ret As New Result
        Dim ri As Rectangle = rect
        ri.Inflate(-10, -10)

        'ヘッダー
        If headerDat IsNot Nothing Then
            Dim h As Integer = HeaderPartRenderer.GetObject().QueryHeight(g, headerDat, ri)
            ret.HeaderPartRegion = New Rectangle(ri.Left, ri.Top, ri.Width, h)
            ri = New Rectangle(ri.Left, ri.Top + h, ri.Width, ri.Height - h)
        End If

        'フッター
        If footerDat IsNot Nothing Then
            Dim h As Integer = FooterPartRenderer.GetObject().QueryHeight(g, footerDat, ri)
            ' Uses ri.Bottom before ri is shortened, so the footer sits at the bottom of the inner
            ' area.
            ret.FooterPartRegion = New Rectangle(ri.Left, ri.Bottom - h, ri.Width, h)
            ri = New Rectangle(ri.Left, ri.Top, ri.Width, ri.Height - h - 10)
        End If

        '詳細
        If detailDat IsNot Nothing AndAlso 0 < detailDat.Details.Count Then
            Dim dpr As DetailPartRenderer = DetailPartRenderer.GetObject()
            Dim w() As Integer = dpr.QueryWidth(g, detailDat)
            Dim totalWidth As Integer = w(0) + w(1)
            Dim totalHeight As Integer = dpr.QueryHeight(g, detailDat)
            ' Only the legend width is removed from ri, so the plot keeps the full height beside
            ' the legend.
            ret.DetailPartRegion = New Rectangle(ri.Right - totalWidth, ri.Bottom - totalHeight, _
                totalWidth, totalHeight)

            ri = New Rectangle(ri.Left, ri.Top, ri.Width - totalWidth - 10, ri.Height)
        End If

        '線
        If lineDat IsNot Nothing AndAlso 0 < lineDat.Lines.Count Then
            ret.LinePartRegion = ri
        End If

        Return ret
    End Function

    ''' <summary>
    ''' A region stays an empty Rectangle when its part is absent, because Create assigns regions
    ''' only for parts that have data.
    ''' </summary>
    Public NotInheritable Class Result
        Public Sub New()
        End Sub

        Public HeaderPartRegion As Rectangle
        Public DetailPartRegion As Rectangle
        Public LinePartRegion As Rectangle
        Public FooterPartRegion As Rectangle
    End Class
End Class

End Namespace
