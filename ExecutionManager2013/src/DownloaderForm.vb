' Downloads one URL to a local file as soon as the dialog loads and reports the outcome through
' DialogResult. The constructor stores the URL and target path, Load starts the WebClient
' transfer, its events move the progress bar and set OK or Abort, and closing the form cancels and
' disposes the client.
Imports System.Net
Imports System.Net.Cache
Imports System.ComponentModel

Public Class DownloaderForm
    Private _url As String
    Private _filename As String
    ''' <summary>
    ''' Stays Nothing until Load runs, so FormClosing checks it before cleanup.
    ''' </summary>
    Private _downloader As WebClient

    ''' <summary>
    ''' フォームを表示
    ''' </summary>
    ''' <param name="url">ダウンロード元URL</param>
    ''' <param name="filename">保存先ファイル名</param>
    Sub New(ByVal url As String, ByVal filename As String)

        ' この呼び出しは、コンポーネント デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _url = url
        _filename = filename
    End Sub

    Private Sub _downloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs)
        ' ダウンロードの進捗状況を表示
        Me.prg_downld.Value = e.ProgressPercentage
        Application.DoEvents()
    End Sub

    Private Sub _downloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        ' Cancelled and failed transfers both end as Abort, and setting DialogResult on a modal
        ' dialog closes it.
        If e.Cancelled OrElse Not e.Error Is Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frm_downloader_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If _downloader IsNot Nothing Then
            '後処理
            _downloader.CancelAsync()
            _downloader.Dispose()
        End If
    End Sub

    Private Sub frm_downloader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me._downloader = New WebClient()
        ' Skips every cache so the file is always fetched from the server.
        Me._downloader.CachePolicy = New RequestCachePolicy(RequestCacheLevel.NoCacheNoStore)
        AddHandler _downloader.DownloadProgressChanged, AddressOf _downloadProgressChanged
        AddHandler _downloader.DownloadFileCompleted, AddressOf _downloadFileCompleted
        ' Returns at once, and the two handlers above report progress and the result.
        Me._downloader.DownloadFileAsync(New Uri(Me._url), Me._filename)
    End Sub

    Private Sub btn_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        Me._downloader.CancelAsync()
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub
End Class
