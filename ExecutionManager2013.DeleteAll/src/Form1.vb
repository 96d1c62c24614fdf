' Deletes all stored data after a confirmation prompt, checking first at load that the database
' server is usable. The delete call reports progress through the onSavingData callback, and its
' Boolean result selects a success or failure message. Compression then runs in either case before
' the form is re-enabled. Main starts the form with visual styles enabled.
Option Strict Off
Public Class Form1
    Private Shared _admin As [Boolean] = False
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim message As ResMessage = ResMessage.GetObject()
        Me.Text = My.Application.Info.Title
        lbl_Message.Text = message.GetMessage("全削除_文言")

        ' DBが使用可能かチェックする
        If (Not VirtualDatabaseServer.GetObject().IsServerOk()) Then
            ' If the server check fails, ExitThread ends the message loop and Return skips the
            ' rest of Load, so the form is never usable.
            System.Windows.Forms.Application.ExitThread()
            Return
        End If

    End Sub

    Private Sub btn_止める_Click(sender As System.Object, e As System.EventArgs) Handles btn_止める.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' データ保存中の進捗表示
    ''' </summary>
    Private Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)
        ' Maximum is set before Value because Value must lie within Minimum and Maximum. For
        ' example, count 5 and maxCount 10 is accepted only once Maximum is 10.
        stprg_進捗.Maximum = maxCount
        stprg_進捗.Value = count
        ' DoEvents lets the progress bar repaint while the deletion runs on the UI thread.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub btn_全削除実行_Click(sender As System.Object, e As System.EventArgs) Handles btn_全削除実行.Click
        Dim message As ResMessage = ResMessage.GetObject()
        Dim ret As System.Windows.Forms.DialogResult = TELVOTOR.LanriVik.Control.ExtMessageBox.Show(message.GetMessage("全削除_確認"), vbNullString, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation)
        If (ret = System.Windows.Forms.DialogResult.Yes) Then
            ' The form is disabled because DoEvents processes input during the deletion, and this
            ' keeps the buttons from being clicked again.
            Me.Enabled = False
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            stprg_進捗.Visible = True
            stprg_進捗.Minimum = 0
            stprg_進捗.Value = 0
            If (DataMediator.GetObject().DeleteAllDatas(New DataMediator.OnSavingData(AddressOf onSavingData))) Then
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(message.GetMessage("DB_データ削除完了"), vbNullString, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Else
                TELVOTOR.LanriVik.Control.ExtMessageBox.Show(message.GetMessage("DB_データ削除失敗"), vbNullString, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End If
            ' This runs whether the deletion succeeded or failed, while the form is still
            ' disabled.
            VirtualDatabaseServer.GetObject().CompressData()
            stprg_進捗.Visible = False
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    Public Shared ReadOnly Property IsAdmin() As Boolean
        Get
            Return _admin
        End Get
    End Property

    <STAThread()> _
    Public Shared Sub Main()
        Windows.Forms.Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.ClientAndNonClientAreasEnabled
        Windows.Forms.Application.EnableVisualStyles()
        Windows.Forms.Application.Run(My.Forms.Form1)
    End Sub


End Class
