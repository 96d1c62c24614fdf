' Builds the text shown in a graph footer and keeps it in three lists, one each for the left,
' centre and right of the footer, along with the font and colour to draw it with. LoadFromMemory
' empties the lists and then fills them from the pile's maximum values, adding each entry only if
' its print setting is switched on. Callers read the results through the read-only properties
' after LoadFromMemory has run.
Imports System.Collections.Generic
Imports System.Drawing
Imports EMData

Namespace Graph
    Public Class FooterPartData

        Private m_leftStringBuffer As List(Of LabelSet)    '左側に表示する文字群のバッファ
        Private m_centerStringBuffer As List(Of LabelSet) '中央に表示する文字群のバッファ
        Private m_rightStringBuffer As List(Of LabelSet)   '右側に表示する文字群のバッファ

        ''' <summary>
        ''' These stay Nothing and Color.Empty until LoadFromMemory runs, and the Font and ForeColor
        ''' properties return them unchanged.
        ''' </summary>
        Private m_font As Font
        Private m_foreColor As Color

        ''' <summary>
        ''' The lists are created once here and never replaced, so the buffer properties never
        ''' return Nothing.
        ''' </summary>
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
                ' Returns the live list, not a copy, so a caller that keeps it sees LoadFromMemory
                ' clear and refill it later.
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
        ''' Each buffer ends up with at most one LabelSet: torque on the left, depth in the centre
        ''' and accumulated flow on the right. A buffer whose setting flag is off is left empty.
        ''' </summary>
        Public Sub LoadFromMemory(ByVal p As Pile, ByVal ers As List(Of ExecutionResult), ByVal secd As SectionData, Optional ByVal forPrint As Boolean = False)
            Dim gRm As ResMessage = ResMessage.GetObject()
            Dim gUs As UserSetting = UserSetting.GetObject(True)

            ' Clearing first stops repeated calls from stacking a second set of labels on top of
            ' the first.
            m_leftStringBuffer.Clear()
            m_centerStringBuffer.Clear()
            m_rightStringBuffer.Clear()

            If gUs.印刷_グラフ_フッター_最大トルク Then
                Dim ls As New LabelSet(gRm.GetMessage("グラフ_フッター_最大トルク"), RenderUtil.repFix2Decimal(p.MaxFields.回転トルク))
                m_leftStringBuffer.Add(ls)
            End If

            If gUs.印刷_グラフ_フッター_最大深度 Then
                Dim ls As New LabelSet(gRm.GetMessage("グラフ_フッター_最大深度"), RenderUtil.repFix2Decimal(p.MaxFields.最大深度))
                m_centerStringBuffer.Add(ls)
            End If

            If gUs.印刷_グラフ_フッター_積算流量 Then
                ' Flow goes through repFix0Decimal, while torque and depth above go through
                ' repFix2Decimal.
                Dim ls As New LabelSet(gRm.GetMessage("グラフ_フッター_積算流量"), RenderUtil.repFix0Decimal(p.MaxFields.積算流量))
                m_rightStringBuffer.Add(ls)
            End If

            ' forPrint only chooses between the print and display header colours. Both branches
            ' load the same footer font.
            If forPrint Then
                m_foreColor = gUs.印刷色_ヘッダー
                m_font = gUs.グラフ_フォント_フッター
            Else
                m_foreColor = gUs.表示色_ヘッダー
                m_font = gUs.グラフ_フォント_フッター
            End If


        End Sub





    End Class

End Namespace
