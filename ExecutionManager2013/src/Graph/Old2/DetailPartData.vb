Imports TELVOTOR.LanriVik.Control

Namespace Graph.Old2
    ''' <summary>
    ''' 集約グラフの線色説明（見本の線とラベル）。LinePartData と同じ条件で線ごとに1行。
    ''' </summary>
    Public NotInheritable Class DetailPartData

        ''' <summary>
        ''' One legend row holds a label with its font and colour, plus the sample line's width,
        ''' colour and pattern.
        ''' </summary>
        Public NotInheritable Class DetailPart
            Public ラベル As String
            Public ラベルフォント As Font
            Public ラベル色 As Color
            Public 線幅 As Single
            Public 線色 As Color
            Public 線種 As SuperPen.Pattern
        End Class

        ''' <summary>
        ''' Details returns this same list, which LoadFromMemory clears and refills.
        ''' </summary>
        Private m_details As New List(Of DetailPart)
        Public ReadOnly Property Details() As List(Of DetailPart)
            Get
                Return m_details
            End Get
        End Property

        ''' <summary>
        ''' 見本の線の長さ
        ''' </summary>
        Public SampleLineWidth As Integer = 20
        ''' <summary>
        ''' DetailPartRenderer puts XGap between the sample line and the label and after the label
        ''' width, and adds YGap to each label height.
        ''' </summary>
        Public XGap As Integer = 4
        Public YGap As Integer = 2

        ''' <summary>
        ''' The width is narrowed from Decimal to Single, and the integer pattern is cast to
        ''' SuperPen.Pattern without a range check.
        ''' </summary>
        Private Sub add(ByVal label As String, ByVal font As Font, ByVal labelColor As Color, ByVal width As Decimal, ByVal lineColor As Color, ByVal pattern As Integer)
            Dim dp As New DetailPart
            dp.ラベル = label
            dp.ラベルフォント = font
            dp.ラベル色 = labelColor
            dp.線幅 = CSng(width)
            dp.線色 = lineColor
            dp.線種 = CType(pattern, SuperPen.Pattern)
            m_details.Add(dp)
        End Sub

        Public Sub LoadFromMemory(ByVal p As Pile, Optional ByVal forPrint As Boolean = False)
            Dim rm As ResMessage = ResMessage.GetObject
            Dim us As UserSetting = UserSetting.GetObject(True)
            m_details.Clear()
            ' SampleLineWidth is overwritten from the settings on every load, so the default of 20
            ' holds only before the first load.
            SampleLineWidth = us.グラフ_折れ線説明_線長さ

            Dim f As Font = us.グラフ_フォント_線色説明
            ' Every label uses the header colour; only the sample lines take their own per-item
            ' colours.
            Dim lc As Color = If(forPrint, us.印刷色_ヘッダー, us.表示色_ヘッダー)
            ' The order of the add calls sets the top-to-bottom order of the rows in
            ' DetailPartRenderer.Render.
            If us.グラフ_深度 Then add(rm.GetMessage("グラフ_深度"), f, lc, us.線幅_深度, If(forPrint, us.印刷色_深度, us.表示色_深度), us.線種_深度)
            If us.グラフ_フィード速度 Then add(rm.GetMessage("グラフ_フィード速度"), f, lc, us.線幅_フィード速度, If(forPrint, us.印刷色_フィード速度, us.表示色_フィード速度), us.線種_フィード速度)
            If us.グラフ_瞬時流量 Then add(rm.GetMessage("グラフ_瞬時流量"), f, lc, us.線幅_瞬時流量, If(forPrint, us.印刷色_瞬時流量, us.表示色_瞬時流量), us.線種_瞬時流量)
            If us.グラフ_積算流量 Then add(rm.GetMessage("グラフ_積算流量"), f, lc, us.線幅_積算流量, If(forPrint, us.印刷色_積算流量, us.表示色_積算流量), us.線種_積算流量)
            If us.グラフ_回転数 Then add(rm.GetMessage("グラフ_回転数"), f, lc, us.線幅_回転数, If(forPrint, us.印刷色_回転数, us.表示色_回転数), us.線種_回転数)
            If us.グラフ_積算回転数 Then add(rm.GetMessage("グラフ_積算回転数"), f, lc, us.線幅_積算回転数, If(forPrint, us.印刷色_積算回転数, us.表示色_積算回転数), us.線種_積算回転数)
            ' 回転トルクと電流は電流データの有無で片方だけ（LinePartData と同じ）
            If us.グラフ_回転トルク AndAlso p.電流データ有り = Pile.電流.なし Then add(rm.GetMessage("グラフ_回転トルク"), f, lc, us.線幅_回転トルク, If(forPrint, us.印刷色_回転トルク, us.表示色_回転トルク), us.線種_回転トルク)
            ' 電流 is listed only when the pile has current data, the opposite of 回転トルク above, so at
            ' most one of the two appears.
            If us.グラフ_電流 AndAlso p.電流データ有り = Pile.電流.あり Then add(rm.GetMessage("グラフ_電流"), f, lc, us.線幅_電流, If(forPrint, us.印刷色_電流, us.表示色_電流), us.線種_電流)
            If us.グラフ_圧入力 Then add(rm.GetMessage("グラフ_圧入力"), f, lc, us.線幅_圧入力, If(forPrint, us.印刷色_圧入力, us.表示色_圧入力), us.線種_圧入力)
        End Sub
    End Class
End Namespace
