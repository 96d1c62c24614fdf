''' <summary>
''' Lets the user pick an output file, an Excel format and a chart image type, and then exports the
''' given field and pile list to a spreadsheet. Choosing a format sets the save dialog's default
''' extension, and correctFilename rewrites the typed name to match it. The export button builds a
''' C1XLBook through ExcelAGM, using a screen device context and OnSavingData for progress, and
''' saves it. On success it opens the file in Excel and sets each sheet's print title rows. Only
''' then does it write the chosen options back to UserSetting, which also seeds them in the
''' constructor.
''' </summary>
Public Class ExcelAGMForm

    Const msoTrue As Integer = -1
    Const msoFalse As Integer = 0

    Dim _field As Field
    Dim _piles As List(Of Pile)


    Public Sub New(ByVal field As Field, ByVal piles As List(Of Pile))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        _field = field
        _piles = piles

        Dim userObj As UserSetting = UserSetting.GetObject(True)

        Dim ff() = New ComboBoxItem(Of C1.C1Excel.FileFormat)() _
                   {New ComboBoxItem(Of C1.C1Excel.FileFormat)("97-2003形式", C1.C1Excel.FileFormat.Default), _
                    New ComboBoxItem(Of C1.C1Excel.FileFormat)("2007形式", C1.C1Excel.FileFormat.OpenXml)}

        Me.cbo_Excel形式.Items.Clear()
        For Each item In ff
            Me.cbo_Excel形式.Items.Add(item)
        Next
        ' Selecting index 0 fires the format handler, which sets DefaultExt to "xls" before the
        ' file name below is generated with that extension. Moving this after the name line would
        ' leave the name built from the dialog's designer default.
        Me.cbo_Excel形式.SelectedIndex = 0

        Dim f() = New ComboBoxItem(Of Type)() _
                 {New ComboBoxItem(Of Type)("ビットマップ", GetType(Bitmap)), _
                  New ComboBoxItem(Of Type)("メタファイル", GetType(Imaging.Metafile))}

        Me.cbo_グラフ画像形式.Items.Clear()
        For Each item In f
            Me.cbo_グラフ画像形式.Items.Add(item)
        Next
        ' The stored index must stay within the two items above. Setting it also fires the image
        ' handler, so the metafile notice matches on open.
        Me.cbo_グラフ画像形式.SelectedIndex = userObj.Excel出力_グラフ画像形式

        Me.txt_出力ファイル名.Text = _field.GenFilePath(AppFolder.GetUserPath(), Me.sfd_出力ファイル名.DefaultExt)

        Me.chk_AGM仕様のグラフを出力.Checked = userObj.AGMGraphEnabled
        Me.chk_号棟を出力.Checked = userObj.号棟Enabled
    End Sub

    Private Sub frm_ExcelAGM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.txt_出力ファイル名.Select()
    End Sub

    Private Sub correctFilename()
        Try
            ' A blank box returns early so it is not turned into a bare extension.
            If Me.txt_出力ファイル名.Text.Trim.Length = 0 Then
                Return
            End If
            ' The old extension is replaced, not appended. For example, "pile.xls" with DefaultExt
            ' "xlsx" becomes "pile.xlsx".
            Me.txt_出力ファイル名.Text = System.IO.Path.ChangeExtension(Me.txt_出力ファイル名.Text, Me.sfd_出力ファイル名.DefaultExt)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_出力ファイル名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_出力ファイル名.Click
        Try
            Me.sfd_出力ファイル名.FileName = Me.txt_出力ファイル名.Text
        Catch ex As Exception

        End Try

        If Me.sfd_出力ファイル名.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.txt_出力ファイル名.Text = Me.sfd_出力ファイル名.FileName
        End If
    End Sub

    ''' <summary>
    ''' Returns True only for a non-blank name, and shows the error itself otherwise.
    ''' </summary>
    Private Function saveCheck() As Boolean
        If Me.txt_出力ファイル名.Text.Trim.Length = 0 Then
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show("出力ファイル名を指定して下さい。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' ExcelAGM.Create calls this as it works. DoEvents lets the progress form repaint, because the
    ''' export runs on the UI thread.
    ''' </summary>
    Private Sub OnSavingData(ByVal count As Integer, ByVal maxCount As Integer)
        ProgressForm.SetValue(0, maxCount, count)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The workbook is late-bound, so Worksheets is indexed from 1. Sheet names choose how many
    ''' header rows repeat on each printed page.
    ''' </summary>
    Private Sub excelAutomationDo(ByVal workbook)
        For i As Integer = 1 To workbook.Worksheets.count

            Dim sheet = workbook.Worksheets(i)
            Select Case sheet.Name
                Case "杭一覧表"
                    sheet.PageSetup.PrintTitleRows = sheet.Rows("1:7").Address()
                Case "杭集計表"
                    sheet.PageSetup.PrintTitleRows = sheet.Rows("1:5").Address()
                Case Else
                    If sheet.Name.ToString.Substring(0, 1) = "杭" Then
                        sheet.PageSetup.PrintTitleRows = sheet.Rows("1:7").Address()
                    ElseIf sheet.name.tostring.indexof("グラフ") Then

                    End If
            End Select
        Next
        ' Saving through Excel keeps the print titles in the file just written.
        workbook.Save()

    End Sub

    Private Sub btn_出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_出力.Click
        ' The form is disabled so that DoEvents during the export cannot start a second click.
        Me.Enabled = False
        Cursor = Cursors.WaitCursor

        Call correctFilename()

        If saveCheck() = False Then
            ' Skips the export but still restores the cursor and re-enables the form.
            GoTo EndOfProcedure
        End If

        ProgressForm.SetValue(0, 1, 0)
        ProgressForm.Show()

        Dim success As Boolean = False
        Try
            Dim book As New C1.C1Excel.C1XLBook()

            ' Metafile is the fallback when nothing is selected.
            Dim imageType As Type = GetType(Imaging.Metafile)
            Dim imageItem As ComboBoxItem(Of Type) = CType(Me.cbo_グラフ画像形式.SelectedItem, ComboBoxItem(Of Type))
            If imageItem IsNot Nothing Then
                imageType = imageItem.Data
            End If

            Dim fileFormat As C1.C1Excel.FileFormat
            Dim formatItem As ComboBoxItem(Of C1.C1Excel.FileFormat)

            Using g As Graphics = Me.CreateGraphics()
                Dim hdc As IntPtr = g.GetHdc()
                ' The device context is handed to ExcelAGM, so it has to stay held until Create
                ' returns. That is why ReleaseHdc follows.
                With New ExecutionManager2013.Print.ExcelAGM(imageType, hdc, _field, _piles, book)
                    .CreateOption.AGMGraphEnabled = Me.chk_AGM仕様のグラフを出力.Checked
                    .CreateOption.号棟Enabled = Me.chk_号棟を出力.Checked
                    .Create(AddressOf OnSavingData)
                End With
                g.ReleaseHdc(hdc)
            End Using

            ' Without a selected item, the book is saved in the 97-2003 format.
            fileFormat = C1.C1Excel.FileFormat.Default
            formatItem = CType(Me.cbo_Excel形式.SelectedItem, ComboBoxItem(Of C1.C1Excel.FileFormat))
            If formatItem IsNot Nothing Then
                fileFormat = formatItem.Data
            End If

            ProgressForm.Text = "Excelファイルを作成しています..."
            System.Windows.Forms.Application.DoEvents()
            book.Save(Me.txt_出力ファイル名.Text, fileFormat)
            success = True
        Catch ex As Exception
            ' Any failure in Create or Save lands here and leaves success False, so no Excel
            ' launch or settings update follows.
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show("出力に失敗しました。" & vbCrLf & "※出力対象のファイルを開いていませんか？開いているなら閉じて下さい。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        ProgressForm.Close()
        ' Returns focus to this form once the progress form closes.
        Me.Activate()

        If success Then
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show("完了しました。", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim excelApp As Object = Nothing
            Try
                ' GetObject with no path attaches to a running Excel. If that fails, a new
                ' instance is created, and if both fail the automation step is skipped.
                excelApp = GetObject(, "Excel.Application")
            Catch ex As Exception
                Try
                    excelApp = CreateObject("Excel.Application")
                Catch ex2 As Exception

                End Try
            End Try

            Try
                If excelApp IsNot Nothing Then
                    Dim workbook = excelApp.Workbooks.Open(Me.txt_出力ファイル名.Text)
                    excelApp.Visible = True
                    excelApp.WindowState = -4143
                    excelApp.ActiveWindow.Activate()
                    excelAutomationDo(workbook)
                    excelApp = Nothing
                End If
            Catch ex As Exception

            End Try

            ' Options are stored only after a successful export.
            Dim userObj As UserSetting = UserSetting.GetObject(True)
            userObj.Excel出力_グラフ画像形式 = Me.cbo_グラフ画像形式.SelectedIndex
            userObj.AGMGraphEnabled = Me.chk_AGM仕様のグラフを出力.Checked
            userObj.号棟Enabled = Me.chk_号棟を出力.Checked
        End If

EndOfProcedure:
        Cursor = Cursors.Default
        Me.Enabled = True
    End Sub

    Private Sub cbo_Excel形式_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Excel形式.SelectedIndexChanged
        Dim item As ComboBoxItem(Of C1.C1Excel.FileFormat) = CType(Me.cbo_Excel形式.SelectedItem, ComboBoxItem(Of C1.C1Excel.FileFormat))
        If item IsNot Nothing Then
            ' Default maps to "xls" and OpenXml to "xlsx". The current name is rewritten at once
            ' to match.
            If item.Data = C1.C1Excel.FileFormat.Default Then
                Me.sfd_出力ファイル名.DefaultExt = "xls"
            Else
                Me.sfd_出力ファイル名.DefaultExt = "xlsx"
            End If
            Call correctFilename()
        End If
    End Sub

    Private Sub cbo_グラフ画像形式_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_グラフ画像形式.SelectedIndexChanged
        If CType(Me.cbo_グラフ画像形式.SelectedItem, ComboBoxItem(Of Type)).Data Is GetType(Imaging.Metafile) Then
            Me.lbl_メタファイル注意書き.Visible = True
            Return
        End If
        Me.lbl_メタファイル注意書き.Visible = False
    End Sub
End Class
