' Shows the path, file system format, drive type, free space and total size of the drive holding a
' given path, filled in when the form loads. The constructor stores the path; the Load handler
' resolves the path's root drive and formats byte counts through UnitConverter to two decimals.
' Any exception is reported in a message box, and the wait cursor is reset afterwards.
Imports System.IO
Imports TELVOTOR.LanriVik.Control

Public Class CFCardInfoForm
    Private m_path As String

    Public Sub New(path As String)
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_path = path
    End Sub

    Private Sub frm_CFカード情報_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        Try
            If m_path.Trim.Length > 0 AndAlso (File.Exists(m_path) Or Directory.Exists(m_path)) Then
                Dim fi As New DirectoryInfo(m_path)
                Dim di As New DriveInfo(fi.Root.FullName)
                txt_パス.Text = fi.FullName
                ' A drive that is not ready shows only the path.
                If di.IsReady Then

                    'フォーマット
                    txt_フォーマット.Text = di.DriveFormat.ToString

                    'ドライブタイプ
                    txt_ドライブタイプ.Text = UnitConverter.DriveTypeToNaturalRep(di.DriveType)

                    '空き容量
                    Dim tmp_AvailableFreeSpace = UnitConverter.ByteToNaturalRep(di.TotalFreeSpace, 2)
                    ' Floors free bytes over 1152000, so 2,500,000 bytes gives 2.
                    Dim tmp_km分 As Double = Math.Floor(di.TotalFreeSpace / 1152000.0)
                    txt_空き容量.Text = tmp_AvailableFreeSpace.Value.ToString & "[" & tmp_AvailableFreeSpace.UnitString & "] " & _
                                        "(約" & tmp_km分.ToString & "km分)"

                    '総容量
                    Dim tmp_TotalSize = UnitConverter.ByteToNaturalRep(di.TotalSize, 2)
                    txt_総容量.Text = tmp_TotalSize.Value.ToString & "[" & tmp_TotalSize.UnitString & "]"

                End If
            End If



        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default

    End Sub

End Class
