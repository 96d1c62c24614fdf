''' <summary>
''' シートのコピー方法（見出しを含めるか）を選ぶ。呼び出し元が chk_withHeader を読む。
''' </summary>
Public Class CopyOptionForm

End Class
