Imports System.Collections.Generic
Imports System.Drawing
Imports TELVOTOR.LanriVik.Control

Namespace Graph
    ''' <summary>
    ''' 区間グラフ（区間ごとの流量・羽根切）の表示データ。深度目盛は 目盛間隔m × 目盛個数 まで。
    ''' </summary>
    Public Class SectionPartData

        ''' <summary>
        ''' 1区間分の表示データ
        ''' </summary>
        Public Class SectionPart
            ''' <summary>
            ''' Depth range in metres. Render_施工タブ形式 uses every section's start depth but only the
            ''' last section's end depth.
            ''' </summary>
            Public 開始深度m As Decimal
            Public 終了深度m As Decimal
            Public 区間流量 As String
            Public 区間羽根 As String
        End Class

        ''' <summary>
        ''' These defaults give a 1 m scale maximum until LoadFromMemory runs.
        ''' </summary>
        Public 目盛間隔m As Decimal = 1D
        Public 目盛個数 As Integer = 1
        Public 空掘長m As Decimal = 0D
        Public 最終深度m As Decimal = 0D
        ''' <summary>
        ''' List order matters, because the renderers take the row boundaries in this order.
        ''' </summary>
        Public Sections As New List(Of SectionPart)

        Public Label_流量 As String
        Public Label_羽根 As String
        Public Label_GL As String
        Public Label_最終深度 As String
        Public Label_TOTAL As String
        Public Data_TOTAL_流量 As String
        Public Data_TOTAL_羽根 As String

        Public ForeColor As Color
        Public Font_ヘッダー As Font
        Public Font_データ As Font
        Public Font_目盛 As Font
        Public Font_TOTALラベル As Font
        Public Font_TOTALデータ As Font
        Public 流量背景色 As Color
        Public 羽根背景色 As Color
        ''' <summary>
        ''' Controls both the TOTAL row and the width and height the renderer reserves for it.
        ''' </summary>
        Public TOTAL描画 As Boolean
        Public 深度一致線描画 As Boolean
        ''' <summary>
        ''' Created in LoadFromMemory from the user settings.
        ''' </summary>
        Public 深度一致線 As Pen

        ''' <summary>
        ''' 深度目盛の最大値（m）
        ''' </summary>
        Public ReadOnly Property 目盛最大m() As Decimal
            Get
                ' For example, 2 m × 4 gives 8 m, which depthToY maps to the body bottom.
                Return 目盛間隔m * 目盛個数
            End Get
        End Property

        ''' <summary>
        ''' 区間データから区間ごとの流量・羽根切と合計を作る。目盛個数は最終深度を覆う数（最低1）。
        ''' </summary>
        Public Sub LoadFromMemory(ByVal p As Pile, ByVal ers As List(Of ExecutionResult), ByVal secd As SectionData, Optional ByVal forPrint As Boolean = False)
            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' Each bridge becomes one SectionPart, kept in the same order.
            Dim bridges As List(Of SectionDataBridge) = secd.GenBridge()
            Dim total流量 As Decimal = 0D
            Dim total羽根 As Decimal = 0D
            Sections.Clear()
            For Each br As SectionDataBridge In bridges
                Dim sp As New SectionPart
                sp.開始深度m = br.開始深度m
                sp.終了深度m = br.終了深度m
                sp.区間流量 = RenderUtil.repFixSectionDecimal(br.区間流量)
                sp.区間羽根 = RenderUtil.repFixSectionDecimal(br.区間羽根)
                Sections.Add(sp)
                ' Totals are summed from the decimal values, not the display strings, and are
                ' formatted only once at the end.
                total流量 += br.区間流量
                total羽根 += br.区間羽根
            Next

            空掘長m = secd.空掘長m()
            最終深度m = secd.最大深度m(bridges)
            目盛間隔m = secd.区間深度幅m()
            目盛個数 = CInt(Math.Ceiling(最終深度m / 目盛間隔m))
            ' Ceiling makes the scale cover the final depth: 7.3 m at 2 m spacing gives 3.65, so 4
            ' ticks and an 8 m scale. A final depth of 0 gives 0, which is raised to 1. 区間深度幅m
            ' must be nonzero, because Decimal division by zero throws.
            If 目盛個数 = 0 Then 目盛個数 = 1

            Label_流量 = gRm.GetMessage("グラフ_区間_流量ヘッダー")
            Label_羽根 = gRm.GetMessage("グラフ_区間_羽根ヘッダー")
            Label_GL = gRm.GetMessage("グラフ_区間_GL表記")
            Label_最終深度 = gRm.GetMessage("グラフ_区間_最終深度表記")
            Label_TOTAL = gRm.GetMessage("グラフ_区間_TOTAL")
            Data_TOTAL_流量 = RenderUtil.repFixSectionDecimal(total流量)
            Data_TOTAL_羽根 = RenderUtil.repFixSectionDecimal(total羽根)

            ' Printing uses the print header colour; screen display uses the display header
            ' colour.
            ForeColor = If(forPrint, gUs.印刷色_ヘッダー, gUs.表示色_ヘッダー)
            Font_ヘッダー = gUs.グラフ_区間_フォント_ヘッダー
            Font_データ = gUs.グラフ_区間_フォント_データ
            Font_目盛 = gUs.グラフ_区間_フォント_目盛
            Font_TOTALラベル = gUs.グラフ_区間_フォント_TOTALラベル
            Font_TOTALデータ = gUs.グラフ_区間_フォント_TOTALデータ
            流量背景色 = gUs.グラフ_区間_流量背景色
            羽根背景色 = gUs.グラフ_区間_羽根背景色
            TOTAL描画 = gUs.グラフ_区間_TOTAL描画
            深度一致線描画 = gUs.グラフ_区間_深度一致線描画
            深度一致線 = SuperPen.Create(CSng(gUs.グラフ_区間_深度一致線幅), gUs.グラフ_区間_深度一致線色, CType(gUs.グラフ_区間_深度一致線線種, SuperPen.Pattern))
        End Sub

    End Class
End Namespace
