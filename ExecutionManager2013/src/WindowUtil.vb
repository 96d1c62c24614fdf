''' <summary>
''' 画面まわりの共通処理
''' </summary>
Public NotInheritable Class WindowUtil

    ''' <summary>
    ''' フォームの文字をツールバーや右クリックメニューにも使う（これらは親の文字を引き継がないため）
    ''' </summary>
    Public Shared Sub SetUIFont(ByVal frm As Form)
        ' The recursion starts at the form with the form's own font.
        setFont(frm, frm.Font)
    End Sub

    Private Shared Sub setFont(ByVal parent As Control, ByVal f As Font)
        For Each c As Control In parent.Controls
            If TypeOf c Is ToolStrip Then c.Font = f
            If c.ContextMenuStrip IsNot Nothing Then c.ContextMenuStrip.Font = f
            ' The method recurses into every child control, so ToolStrips and context menus at any
            ' depth get the font.
            setFont(c, f)
        Next
    End Sub

    ''' <summary>
    ''' テキストファイルの保存先を選ぶダイアログを作る
    ''' </summary>
    Public Shared Function CreateTXTSaveDialog() As SaveFileDialog
        ' The caller owns the dialog. AddExtension adds ".txt" when the user types no extension,
        ' and OverwritePrompt asks before replacing a file.
        Dim sfd As New SaveFileDialog
        sfd.Filter = "テキストファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
        sfd.DefaultExt = "txt"
        sfd.AddExtension = True
        sfd.OverwritePrompt = True
        Return sfd
    End Function

End Class
