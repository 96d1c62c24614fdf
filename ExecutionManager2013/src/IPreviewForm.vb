Imports System.Drawing.Printing

''' <summary>
''' 印刷プレビュー画面
''' </summary>
Public Interface IPreviewForm
    ''' <summary>
    ''' 帳票を画面に表示する。複数の帳票は画面上で切り替えて見る。
    ''' </summary>
    Function ShowPreview(ByVal owner As IWin32Window, ByVal docs As List(Of PrintDocument)) As DialogResult
End Interface
