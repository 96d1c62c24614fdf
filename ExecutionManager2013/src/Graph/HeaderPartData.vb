Imports System.Collections.Generic
Imports System.Drawing

Namespace Graph
    ''' <summary>
    ''' 施工グラフのヘッダーに表示する文字群（左・中央・右）。FooterPartData と同じ形。
    ''' </summary>
    Public Class HeaderPartData

        ''' <summary>
        ''' 現場名を表示するかどうか
        ''' </summary>
        Public Enum RepType
            現場名有り
            現場名無し
        End Enum

        ''' <summary>
        ''' The three lists are created once in New and cleared on each load, so they are never
        ''' Nothing and the renderer always reads the same instances.
        ''' </summary>
        Private m_leftStringBuffer As List(Of LabelSet)    '左側に表示する文字群のバッファ
        Private m_centerStringBuffer As List(Of LabelSet) '中央に表示する文字群のバッファ
        Private m_rightStringBuffer As List(Of LabelSet)   '右側に表示する文字群のバッファ

        ''' <summary>
        ''' Font and colour are set only by LoadFromMemory; before the first load Font returns
        ''' Nothing and ForeColor is the default Color.
        ''' </summary>
        Private m_font As Font
        Private m_foreColor As Color

        Public Sub New()
            m_leftStringBuffer = New List(Of LabelSet)
            m_centerStringBuffer = New List(Of LabelSet)
            m_rightStringBuffer = New List(Of LabelSet)
        End Sub

        ''' <summary>
        ''' 左側に表示する文字群のバッファ
        ''' </summary>
        Public ReadOnly Property LeftStringBuffer() As List(Of LabelSet)
            Get
                ' The live list is returned, so entries added by a later LoadFromMemory show up
                ' through a reference taken earlier.
                Return m_leftStringBuffer
            End Get
        End Property

        ''' <summary>
        ''' 中央に表示する文字群のバッファ
        ''' </summary>
        Public ReadOnly Property CenterStringBuffer() As List(Of LabelSet)
            Get
                Return m_centerStringBuffer
            End Get
        End Property

        ''' <summary>
        ''' 右側に表示する文字群のバッファ
        ''' </summary>
        Public ReadOnly Property RightStringBuffer() As List(Of LabelSet)
            Get
                Return m_rightStringBuffer
            End Get
        End Property

        ''' <summary>
        ''' フォント
        ''' </summary>
        Public ReadOnly Property Font() As Font
            Get
                Return m_font
            End Get
        End Property

        ''' <summary>
        ''' 前景色
        ''' </summary>
        Public ReadOnly Property ForeColor() As Color
            Get
                Return m_foreColor
            End Get
        End Property

        ''' <summary>
        ''' 左に現場・担当、中央に号棟・杭番、右に施工日時・施工時間を、印刷設定で有効なものだけ入れる。
        ''' </summary>
        Public Sub LoadFromMemory(ByVal p As Pile, ByVal ers As List(Of ExecutionResult), ByVal repType As RepType, Optional ByVal forPrint As Boolean = False)
            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' The buffers are cleared first so that calling LoadFromMemory again replaces the
            ' entries rather than appending to them.
            m_leftStringBuffer.Clear()
            m_centerStringBuffer.Clear()
            m_rightStringBuffer.Clear()

            '左：現場・担当
            If gUs.印刷_グラフ_現場 AndAlso repType = HeaderPartData.RepType.現場名有り AndAlso p.現場 IsNot Nothing Then
                ' Only 現場名 depends on repType; 担当 below is added for both kinds when its print
                ' switch is on and 現場 exists.
                m_leftStringBuffer.Add(New LabelSet(gRm.GetMessage("グラフ_現場名"), p.現場.現場名))
            End If
            ' A pile without 現場 gets neither left-side entry, so the left buffer can be empty.
            If gUs.印刷_グラフ_担当 AndAlso p.現場 IsNot Nothing Then
                m_leftStringBuffer.Add(New LabelSet(gRm.GetMessage("グラフ_担当者名"), p.現場.担当者名))
            End If

            '中央：号棟・杭番（別名表記とゼロ埋めに従う）
            Dim 号棟 As String = p.号棟.Trim()
            ' Trimming happens before zero-filling, so padded input is not counted toward the
            ' width of 3.
            Dim 杭番 As String = p.杭番.Trim()
            ' This uses グラフ_ヘッダー_ゼロフィル, a separate switch from the 階層 header's 階層_グラフ_ヘッダー_ゼロフィル.
            If gUs.グラフ_ヘッダー_ゼロフィル Then
                号棟 = StringProcessor.FillChar(号棟, 3, "0"c, True)
                杭番 = StringProcessor.FillChar(杭番, 3, "0"c, True)
            End If
            If gUs.印刷_グラフ_号棟 Then
                ' With the alias setting on, the label is the configured name plus ":" in place of
                ' the resource text.
                Dim lbl As String = If(gUs.MRC用_号棟杭番別名表記, gUs.MRC用_号棟 & ":", gRm.GetMessage("グラフ_号棟"))
                m_centerStringBuffer.Add(New LabelSet(lbl, 号棟))
            End If
            If gUs.印刷_グラフ_杭番 Then
                Dim lbl As String = If(gUs.MRC用_号棟杭番別名表記, gUs.MRC用_杭番 & ":", gRm.GetMessage("グラフ_杭番"))
                m_centerStringBuffer.Add(New LabelSet(lbl, 杭番))
            End If

            '右：施工日時・施工時間
            If gUs.印刷_グラフ_施工日時 Then
                Dim dt As Date
                ' A date that parses is re-formatted with the "グラフ_日付" pattern; text that does not
                ' parse is used unchanged.
                Dim s As String = If(Date.TryParse(p.開始日, dt), dt.ToString(gRm.GetMessage("グラフ_日付"), System.Globalization.CultureInfo.CurrentCulture), p.開始日)
                If gUs.グラフ_施工日時 = UserSetting.グラフ施工日時t.時間も Then
                    s &= " " & p.開始時間
                End If
                m_rightStringBuffer.Add(New LabelSet(gRm.GetMessage("グラフ_施工日時"), s))
            End If
            ' ers may be Nothing or empty, in which case no 施工時間 entry is added.
            If gUs.印刷_グラフ_施工時間 AndAlso ers IsNot Nothing AndAlso ers.Count > 0 Then
                m_rightStringBuffer.Add(New LabelSet(gRm.GetMessage("グラフ_施工時間"), ers(ers.Count - 1).差分時間))
            End If

            ' 色だけが印刷用と表示用で切り替わる
            If forPrint Then
                ' Only the colour depends on forPrint; the font below is the same for screen and
                ' print.
                m_foreColor = gUs.印刷色_ヘッダー
            Else
                m_foreColor = gUs.表示色_ヘッダー
            End If
            m_font = gUs.グラフ_フォント_ヘッダー
        End Sub

    End Class

End Namespace
