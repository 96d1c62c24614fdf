Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' アクセス禁止なコントロール群に遷移したときに
''' 警告を発するためのクラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class AccessDenyControls
    ''' <summary>
    ''' 警告メッセージ
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DENY_MSG As String = "この項目の操作を行う権限がありません。"

    ''' <summary>
    ''' 登録エントリー群
    ''' </summary>
    ''' <remarks></remarks>
    Private m_denyControls As New List(Of _denyControlEntry)

    ''' <summary>
    ''' コントロールに入ったときのハンドラー
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim msg As String = DENY_MSG
        For Each d As _denyControlEntry In m_denyControls
            If d.c Is sender Then
                If d.msg <> "" Then
                    msg = d.msg
                End If
                If d.showMsg Then
                    MessageBox.Show(msg, "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                d.outerControl.Focus()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 登録エントリー
    ''' </summary>
    ''' <remarks></remarks>
    Private Class _denyControlEntry
#Region "Properties"
        ''' <summary>
        ''' アクセス拒否コントロール
        ''' </summary>
        ''' <remarks></remarks>
        Public c As Control

        ''' <summary>
        ''' アクセス拒否を移管するコントロール
        ''' </summary>
        ''' <remarks></remarks>
        Public outerControl As Control

        ''' <summary>
        ''' 警告メッセージを表示する場合 true
        ''' </summary>
        ''' <remarks></remarks>
        Public showMsg As Boolean

        ''' <summary>
        ''' 表示警告メッセージ
        ''' </summary>
        ''' <remarks></remarks>
        Public msg As String

#End Region

    End Class

    ''' <summary>
    ''' アクセス拒否コントロールを登録する
    ''' </summary>
    ''' <param name="c">アクセス拒否コントロール</param>
    ''' <param name="outerControl">アクセス拒否を移管するコントロール</param>
    ''' <param name="showMsg">警告メッセージを表示するなら true</param>
    ''' <param name="msg">警告メッセージ　省略可</param>
    ''' <remarks></remarks>
    Public Sub Add(ByVal c As Control, _
                   ByVal outerControl As Control, _
                   Optional ByVal showMsg As Boolean = False, _
                   Optional ByVal msg As String = "")
        Dim e As New _denyControlEntry
        e.c = c
        e.outerControl = outerControl
        e.showMsg = showMsg
        e.msg = msg

        m_denyControls.Add(e)

        AddHandler c.Enter, AddressOf Enter
    End Sub

    ''' <summary>
    ''' 登録処理をすべてクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
        For Each d As _denyControlEntry In m_denyControls
            RemoveHandler d.c.Enter, AddressOf Enter
        Next

        m_denyControls.Clear()
    End Sub

    ''' <summary>
    ''' 一括して、アクセス拒否機能を移管するコントロールを変更する
    ''' </summary>
    ''' <param name="c">移管先コントロール</param>
    ''' <remarks></remarks>
    Public Sub ChangeOuterControl(ByVal c As Control)
        For Each d As _denyControlEntry In m_denyControls
            d.outerControl = c
        Next
    End Sub

End Class
