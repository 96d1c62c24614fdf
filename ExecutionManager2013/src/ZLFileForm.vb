' Takes an output folder, by default a ZLFile folder on the desktop, and passes it with the Field
' given to the constructor to ZLFile.Generate. The run handler creates the folder if it is
' missing, then opens it in Explorer. Any exception's message is shown instead.
Imports TELVOTOR.LanriVik.Control

Public Class ZLFileForm
    Private m_field As Field

    Private Sub btn_実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_実行.Click
        ' The whole form is disabled during generation and re-enabled after the Try block, whether
        ' it succeeded or threw.
        Me.Enabled = False
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        Try
            If (Not System.IO.Directory.Exists(Me.txt_出力フォルダ名.Text)) Then
                System.IO.Directory.CreateDirectory(Me.txt_出力フォルダ名.Text)
            End If

            Dim oZLf As New ZLFile

            oZLf.Generate(Me.txt_出力フォルダ名.Text, m_field)

            ExtMessageBox.Show("完了")

            ' 生成されたフォルダをエクスプローラで開く
            System.Diagnostics.Process.Start(Me.txt_出力フォルダ名.Text)

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message)
        End Try


        Me.Cursor = Windows.Forms.Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub ZLFileForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txt_出力フォルダ名.Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "ZLFile")
    End Sub

    Private Sub btn_出力フォルダ名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_出力フォルダ名.Click
        If Me.FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txt_出力フォルダ名.Text = Me.FolderBrowserDialog1.SelectedPath
        End If
    End Sub


    ''' <summary>
    ''' The Field must be supplied here because the run handler hands m_field to Generate.
    ''' </summary>
    Public Sub New(ByVal field As Field)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        m_field = field

    End Sub
End Class
