' Dialog for choosing the folder the new touch panel data is read from; the choice is stored in
' UserSetting. Load and the browse button fill the text box and then run the same validation that
' the text box's Leave2 event runs. That validation records its outcome in _folderRejected, which
' the OK handler checks before saving.
Imports TELVOTOR.LanriVik.Printing
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports NC2IO
Imports TELVOTOR.LanriVik.Control.Grid

Public Class CFSelectGiTouchPanelForm

    ''' <summary>
    ''' Set by the latest validation run and read by the OK handler; only the most recent check
    ''' counts.
    ''' </summary>
    Private _folderRejected As Boolean = False

#Region "Private Event"

    Private Sub CFSelectGiTouchPanelForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Dim setteing = UserSetting.GetObject(True)

        txt_施工_選択中のフォルダ.Text = setteing.CF新タッチパネル読込先

        '次段の前処理を行う
        txt_施工_選択中のフォルダ_Leave2(Nothing, Nothing)

    End Sub

    Private Sub btn_OK_Click(sender As System.Object, e As System.EventArgs) Handles btn_OK.Click

        'UserSettingに設定値を登録
        ' A path rejected by Leave2 keeps the dialog open and is not saved.
        If (_folderRejected) Then
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        Dim setteign = UserSetting.GetObject(True)
        setteign.CF新タッチパネル読込先 = txt_施工_選択中のフォルダ.Text

    End Sub

    Private Sub btn_施工_フォルダ選択_Click(sender As System.Object, e As System.EventArgs) Handles btn_施工_フォルダ選択.Click

        'フォルダダイアログの設定
        fbd_main.SelectedPath = txt_施工_選択中のフォルダ.Text

        If (fbd_main.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txt_施工_選択中のフォルダ.Text = fbd_main.SelectedPath

            txt_施工_選択中のフォルダ_Leave2(Nothing, Nothing)

        End If

    End Sub

    Private Sub txt_施工_選択中のフォルダ_Leave2(sender As System.Object, e As SuperTextBox.Leave2EventArgs) Handles txt_施工_選択中のフォルダ.Leave2

        Me.Cursor = Cursors.WaitCursor

        Try
            ' Cleared first so a path that was rejected earlier can pass once it has been
            ' corrected.
            _folderRejected = False
            Dim resMessage = ExecutionManager2013.ResMessage.GetObject

            '前後に空白があるならダメ
            If (txt_施工_選択中のフォルダ.Text.Length <> txt_施工_選択中のフォルダ.Text.Trim.Length) Then
                Throw New Exception(resMessage.GetMessage("フォルダ_パス空白"))
            End If

            ' GetFileName returns only the last path segment, so "C:\data\SAMP02" is rejected,
            ' while "C:\data\SAMP02\" yields "" and passes.
            If (IO.Path.GetFileName(txt_施工_選択中のフォルダ.Text) = "SAMP02" OrElse
                IO.Path.GetFileName(txt_施工_選択中のフォルダ.Text) = "SAMP06") Then
                Throw New Exception(resMessage.GetMessage("フォルダ_LOGじゃない"))
            End If

        Catch ex As Exception
            ' Any exception thrown in the Try block, including one from GetMessage, marks the
            ' folder as rejected.
            _folderRejected = True
            '表示
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached on both paths because the Catch swallows the exception.
        Me.Cursor = Cursors.Default

    End Sub


#End Region

End Class
