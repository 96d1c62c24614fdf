' Shows details of the drive that holds a given path and lets the user format it only when that
' drive is ready and removable. The constructor resolves the path to its root drive. Load closes
' the form with an error if the drive is missing or not ready, and otherwise fills in the fields
' and icon. The button runs the system format command with the file system taken from user
' settings.
Imports System.IO
Imports TELVOTOR.LanriVik.Control

Public Class DriveFormatForm
    Dim m_driveInfo As DriveInfo = Nothing

    Sub New(ByVal drivePath As String)

        ' この呼び出しは、コンポーネント デザイナで必要です。
        InitializeComponent()

        ' Any failure here is swallowed and leaves m_driveInfo as Nothing, which Load then
        ' reports.
        Try
            Dim di As DirectoryInfo = New DirectoryInfo(drivePath)
            Dim dsi As DriveInfo = New DriveInfo(di.Root.FullName)
            Me.m_driveInfo = dsi
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btn_フォーマット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_フォーマット.Click
        Dim us As UserSetting = UserSetting.GetObject(True)

        Dim f_opts As String = ""
        ' f_opts stays empty unless quick format is checked.
        If Me.chk_クイックフォーマット.Checked Then f_opts += " /q"

        ' formatコマンドを実行する
        Dim drvName = Me.m_driveInfo.Name
        ' Strips the backslash, so a root such as E:\ becomes E: for the command.
        drvName = drvName.Replace("\", "")
        ' For example, with quick format checked and a setting of FAT32, the arguments are "E:
        ' /fs:FAT32 /v: /q".
        System.Diagnostics.Process.Start("format", drvName + " /fs:" + us.ドライブフォーマット + " /v:" + f_opts)
    End Sub

    Private Sub frm_ドライブフォーマット_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rm As ResMessage = ResMessage.GetObject()

        If Me.m_driveInfo Is Nothing Then
            ExtMessageBox.Show(rm.GetMessage("ドライブ_パス未設定"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If

        If Me.m_driveInfo.IsReady Then
            Me.txt_ドライブ名.Text = Me.m_driveInfo.Name
            Me.txt_ドライブタイプ.Text = UnitConverter.DriveTypeToNaturalRep(Me.m_driveInfo.DriveType)
            Me.txt_現在のフォーマット.Text = Me.m_driveInfo.DriveFormat

            ' Chooses the icon by its index in the image list, and NoRootDirectory, Ram and
            ' Unknown share index 5.
            Select Case Me.m_driveInfo.DriveType
                Case DriveType.CDRom
                    Me.pic_Drive.Image = Me.iml_Drive.Images(0)
                Case DriveType.Fixed
                    Me.pic_Drive.Image = Me.iml_Drive.Images(2)

                Case DriveType.Network
                    Me.pic_Drive.Image = Me.iml_Drive.Images(3)

                Case DriveType.NoRootDirectory
                    Me.pic_Drive.Image = Me.iml_Drive.Images(5)

                Case DriveType.Ram
                    Me.pic_Drive.Image = Me.iml_Drive.Images(5)

                Case DriveType.Removable
                    Me.pic_Drive.Image = Me.iml_Drive.Images(4)

                Case DriveType.Unknown
                    Me.pic_Drive.Image = Me.iml_Drive.Images(5)

            End Select

            ' Any drive type other than removable keeps the format button disabled.
            If Not (Me.m_driveInfo.DriveType = DriveType.Removable) Then
                ExtMessageBox.Show(rm.GetMessage("ドライブ_フォーマット不可"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.btn_フォーマット.Enabled = False
                Return
            End If
            Me.btn_フォーマット.Enabled = True
        Else
            ExtMessageBox.Show(rm.GetMessage("ドライブ_準備できてない"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Return
        End If
    End Sub
End Class
