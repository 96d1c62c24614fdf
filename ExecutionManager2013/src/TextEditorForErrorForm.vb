' Shows a text file in a ScintillaNet editor with one error row highlighted, and lets the user
' edit it, save it back, jump to the error row or open its folder in Explorer. The caller passes
' in the file and the 1-based error row through SetFile, which also resets all edit state. The
' save button's enabled state doubles as the unsaved-changes flag that FormClosing checks. Window
' size and state are stored in UserSetting on close and restored on load.
Imports TELVOTOR.LanriVik.Control
Imports System.IO
Imports System.Text

Public Class TextEditorForErrorForm

    Private _filename As String = ""
    Private _errorRow As Integer = -1
    ''' <summary>
    ''' Set when the file could not be read, so a partly loaded text can never be saved over the
    ''' original.
    ''' </summary>
    Private _loadFailed As Boolean = False


    Sub SetFile(ByVal filename As String, ByVal errorRow As Integer)
        _filename = filename
        _errorRow = errorRow
        _loadFailed = False
        txt_a.Text = ""
        Dim sb As StringBuilder = New StringBuilder
        Try
            ' Code page 932 is used here and in btn_save_Click, so the file is written back in the
            ' same encoding it was read in.
            Using sr As StreamReader = New StreamReader(filename, Encoding.GetEncoding(932))
                Do
                    Dim line As String = sr.ReadLine()
                    If line Is Nothing Then Exit Do
                    sb.AppendLine(line)
                Loop
            End Using

        Catch ex As Exception
            ' Whatever lines were read before the error stay in sb and are still shown below.
            _loadFailed = True
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        txt_a.Text = sb.ToString
        txt_a.Markers(0).BackColor = Color.LightPink
        txt_a.Markers(0).Symbol = ScintillaNet.MarkerSymbol.Background
        Try
            ' The row is 1-based and Lines is 0-based, so row 10 marks line index 9; an
            ' out-of-range row such as the default -1 throws and is ignored, leaving no highlight.
            txt_a.Lines(_errorRow - 1).AddMarker(0)
        Catch ex As Exception
        End Try
        ' These resets must come after the text is assigned, because assigning it marks the editor
        ' modified and would otherwise enable saving.
        txt_a.UndoRedo.EmptyUndoBuffer()
        txt_a.Modified = False
        btn_save.Enabled = False
        Me.Text = _filename
    End Sub


    Private Sub frm_erroredit_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As ResMessage = ResMessage.GetObject()
        If btn_save.Enabled Then
            If ExtMessageBox.Show(msg.GetMessage("CFエラーデータ編集_未保存警告"), Nothing, _
                                  MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) _
                            = Windows.Forms.DialogResult.No Then
                ' Only cancels the close; the window settings below are still stored either way.
                e.Cancel = True
            End If
        End If
        Dim us As UserSetting = UserSetting.GetObject(True)
        us.CFEditWindowState = Me.WindowState
        ' Size is kept only in the Normal state, so closing while maximized keeps the last normal
        ' size.
        If Me.WindowState = FormWindowState.Normal Then
            us.CFEditWidth = Me.Width
            us.CFEditHeight = Me.Height
        End If
    End Sub

    Private Sub frm_erroredit_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 前回開き直したときとサイズが変わらないようにする
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim ba As Rectangle = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        ' Stored size is clamped to the primary screen's working area; a stored Minimized state is
        ' not restored.
        If us.CFEditWidth > ba.Width Then
            Me.Width = ba.Width
        Else
            Me.Width = us.CFEditWidth
        End If
        If us.CFEditHeight > ba.Height Then
            Me.Height = ba.Height
        Else
            Me.Height = us.CFEditHeight
        End If
        If us.CFEditWindowState = FormWindowState.Normal Then
            Me.WindowState = us.CFEditWindowState
        ElseIf us.CFEditWindowState = FormWindowState.Maximized Then
            Me.WindowState = us.CFEditWindowState
        End If
    End Sub

    Private Sub frm_erroredit_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' フォーカスセット
        txt_a.Focus()
        ' 行移動
        Try
            ' Same 1-based to 0-based shift as the marker; bad rows are ignored.
            txt_a.Caret.LineNumber = _errorRow - 1
            txt_a.Scrolling.ScrollToCaret()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        Me.Cursor = Cursors.WaitCursor
        Try
            Using sw As StreamWriter = New StreamWriter(_filename, False, Encoding.GetEncoding(932))
                sw.Write(txt_a.Text)
            End Using
            ' Disabled only on success, so after a failed write the close warning still appears
            ' and the user can retry.
            btn_save.Enabled = False

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cut.Click
        txt_a.Clipboard.Cut()
    End Sub

    Private Sub btn_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_copy.Click
        txt_a.Clipboard.Copy()
    End Sub

    Private Sub btn_paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_paste.Click
        txt_a.Clipboard.Paste()
    End Sub

    Private Sub btn_undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_undo.Click
        txt_a.UndoRedo.Undo()
    End Sub

    Private Sub txt_a_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_a.TextChanged
        ' Save needs a real edit and a file that loaded fully.
        btn_save.Enabled = txt_a.Modified AndAlso Not _loadFailed
    End Sub

    Private Sub btn_gotoError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_gotoError.Click
        ' 行移動
        Try
            txt_a.Caret.LineNumber = _errorRow - 1
            txt_a.Scrolling.ScrollToCaret()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btn_openFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_openFolder.Click
        ' エクスプローラで開く
        Try
            Dim strDir As String = Path.GetDirectoryName(_filename)
            ' Explorer's "/n," switch opens the folder in a new window; any failure is ignored.
            System.Diagnostics.Process.Start("explorer", "/n, " & strDir)
        Catch ex As Exception
        End Try
    End Sub
End Class
