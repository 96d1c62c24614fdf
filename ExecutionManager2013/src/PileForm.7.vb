Imports System.Drawing.Printing
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Printing
Imports ExecutionManager2013.Graph

Partial Public Class PileForm

#Region "グラフ"

    ''' <summary>施工グラフのデータ（グラフ種類が個別なら杭打ち図、集約なら１枚のグラフ）</summary>
    Private Sub create_施工グラフ()
        ' Both data sets are cleared first, so after a rebuild at most one is set.
        ' createGraphImage checks the Old2 set first.
        m_graphDataSetOld = Nothing
        m_graphDataSetPiece = Nothing
        Dim ers As List(Of ExecutionResult) = currentExecutionResults()
        If m_pile IsNot Nothing AndAlso ers.Count > 0 Then
            ' The 個別 graph type uses the Piece data set, and every other type uses Old2. Without a
            ' pile or any results, both stay Nothing and the picture draws nothing.
            If UserSetting.GetObject(True).グラフ_種類 = UserSetting.グラフ種類t.個別 Then
                m_graphDataSetPiece = Graph.Piece.GraphDataSet.CreateFromMemory(m_pile, ers, m_sectionData, HeaderPartData.RepType.現場名無し)
            Else
                m_graphDataSetOld = Graph.Old2.GraphDataSet.CreateFromMemory(m_pile, ers, HeaderPartData.RepType.現場名無し, m_sectionData, True, False, False)
            End If
        End If
        resetBackbuffer(m_graphBackbufferER, pic_施工)
    End Sub

    ''' <summary>区間グラフのデータ（区間シートの値から）</summary>
    Private Sub create_区間グラフ()
        ' The section graph is cleared first so that a missing pile, section data or results
        ' leaves no stale graph. It combines the sections from the sheet with m_executionResults,
        ' not with the 施工 sheet rows.
        m_graphDataSetOnlySectionData = Nothing
        Dim secd As SectionData = sheetToSectionData()
        If m_pile IsNot Nothing AndAlso secd IsNot Nothing AndAlso m_executionResults.Count > 0 Then
            m_graphDataSetOnlySectionData = ExecutionManager2013.Graph.OnlySectionData.GraphDataSet.CreateFromMemory( _
                m_pile, m_executionResults, secd, HeaderPartData.RepType.現場名無し, False)
        End If
        resetBackbuffer(m_graphBackbufferSection, pic_区間)
    End Sub

    ''' <summary>背景バッファを捨てて描き直させる（次の Paint で作り直す）</summary>
    Private Sub resetBackbuffer(ByRef buffer As Image, ByVal pic As PictureBox)
        ' buffer is ByRef, so the form's own field is disposed and set to Nothing. The next Paint
        ' then finds no buffer and rebuilds it.
        If buffer IsNot Nothing Then
            buffer.Dispose()
            buffer = Nothing
        End If
        pic.Invalidate()
    End Sub

    Private Function getBackbuffer(ByVal pic As PictureBox) As Image
        ' Any PictureBox other than the first three maps to the multilayer buffer. setBackbuffer
        ' uses the same mapping.
        If pic Is pic_施工 Then Return m_graphBackbufferER
        If pic Is pic_区間 Then Return m_graphBackbufferSection
        If pic Is pic_階層 Then Return m_graphBackbufferClass
        Return m_graphBackbufferMultilayer
    End Function

    Private Sub setBackbuffer(ByVal pic As PictureBox, ByVal img As Image)
        If pic Is pic_施工 Then
            ' The old image is not disposed here. pic_Paint disposes it before it calls this
            ' method.
            m_graphBackbufferER = img
        ElseIf pic Is pic_区間 Then
            m_graphBackbufferSection = img
        ElseIf pic Is pic_階層 Then
            m_graphBackbufferClass = img
        Else
            m_graphBackbufferMultilayer = img
        End If
    End Sub

    ''' <summary>
    ''' グラフの画像を w×h で作る。データが無ければ Nothing。
    ''' 施工グラフは画面用なら選択点を描く。
    ''' </summary>
    Friend Function createGraphImage(ByVal pic As PictureBox, ByVal w As Integer, ByVal h As Integer, ByVal forScreen As Boolean) As Image
        ' A zero or negative size returns Nothing before any bitmap is created.
        If w <= 0 OrElse h <= 0 Then Return Nothing
        If pic Is pic_施工 Then
            ' -1 means no selection point. File and clipboard output (forScreen False) never draw
            ' one.
            Dim selected As Integer = If(forScreen AndAlso chk_施工_グラフ選択点.Checked, m_lastSelectedRowInSheet, -1)
            If m_graphDataSetOld IsNot Nothing Then Return Graph.Old2.GraphImage.CreateBitmap(w, h, m_graphDataSetOld, selected)
            If m_graphDataSetPiece IsNot Nothing Then Return Graph.Piece.GraphImage.CreateBitmap(w, h, m_graphDataSetPiece, selected)
        ElseIf pic Is pic_区間 Then
            If m_graphDataSetOnlySectionData IsNot Nothing Then
                Return ExecutionManager2013.Graph.OnlySectionData.GraphImage.CreateBitmap(w, h, m_graphDataSetOnlySectionData)
            End If
        ElseIf pic Is pic_階層 Then
            If m_classDataSet IsNot Nothing Then
                ' The class and multilayer graphs are drawn into a new bitmap that the caller owns
                ' and must dispose.
                Dim bmp As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Dim cdg As New Graph.[Class].ClassDataGraph
                    cdg.Render(g, New Rectangle(0, 0, w, h), m_classDataSet, False)
                End Using
                Return bmp
            End If
        ElseIf pic Is pic_多層 Then
            If m_multilayerDataSet IsNot Nothing Then
                Dim bmp As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(bmp)
                    Dim mdg As New Graph.Multilayer.MultilayerDataGraph
                    mdg.Render(g, New Rectangle(0, 0, w, h), m_multilayerDataSet, False)
                End Using
                Return bmp
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>背景バッファが無いか大きさが変わっていれば作り直して描く</summary>
    Private Sub pic_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pic_施工.Paint, pic_区間.Paint, pic_階層.Paint, pic_多層.Paint
        Dim pic As PictureBox = CType(sender, PictureBox)
        Dim w As Integer = pic.ClientSize.Width
        Dim h As Integer = pic.ClientSize.Height
        ' A collapsed or minimized picture has zero size and is skipped, which leaves its buffer
        ' unbuilt until it is visible.
        If w <= 0 OrElse h <= 0 Then Exit Sub
        Dim buffer As Image = getBackbuffer(pic)
        ' The buffer is rebuilt when there is none or when the client size has changed. A zoom or
        ' resize therefore re-renders at the new size instead of stretching the old image.
        If buffer Is Nothing OrElse buffer.Width <> w OrElse buffer.Height <> h Then
            If buffer IsNot Nothing Then buffer.Dispose()
            ' This can return Nothing when there is no data. Nothing is then stored, and the next
            ' Paint tries again.
            buffer = createGraphImage(pic, w, h, True)
            setBackbuffer(pic, buffer)
        End If
        If buffer IsNot Nothing Then
            e.Graphics.DrawImage(buffer, 0, 0, w, h)
        End If
    End Sub

    ''' <summary>グラフが無いときは、グラフのメニュー（コピー・出力）を使えなくする</summary>
    Private Sub pic_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pic_施工.MouseDown, pic_区間.MouseDown, pic_階層.MouseDown, pic_多層.MouseDown
        Dim pic As PictureBox = CType(sender, PictureBox)
        If pic.ContextMenuStrip Is Nothing Then Exit Sub
        ' The menu is enabled only when a backbuffer exists, which happens only after a Paint that
        ' found data.
        Dim has As Boolean = (getBackbuffer(pic) IsNot Nothing)
        For Each item As ToolStripItem In pic.ContextMenuStrip.Items
            item.Enabled = has
        Next
    End Sub

    Private Sub cbo_階層_グラフ_ズーム_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_階層_グラフ_ズーム.SelectedIndexChanged, _
            cbo_多層_グラフ_ズーム.SelectedIndexChanged, Panel7.Resize, Panel11.Resize
        ' Both zoomed pictures are updated on any of the four events, whichever one fired.
        applyZoom(pic_階層, Panel7, cbo_階層_グラフ_ズーム)
        applyZoom(pic_多層, Panel11, cbo_多層_グラフ_ズーム)
    End Sub

    ''' <summary>グラフをパネルの大きさ×倍率で描く（はみ出した分はスクロール）</summary>
    Private Sub applyZoom(ByVal pic As PictureBox, ByVal panel As Panel, ByVal cbo As ToolStripComboBox)
        Dim item As ComboBoxItem(Of Single) = TryCast(cbo.SelectedItem, ComboBoxItem(Of Single))
        ' When no item is selected, the zoom defaults to 1, so the picture fills the panel.
        Dim zoom As Single = If(item Is Nothing, 1.0F, item.Data)
        ' Undocking lets the picture grow beyond the panel so the panel can scroll.
        ' AutoScrollPosition is negative when scrolled, which keeps the current scroll offset.
        pic.Dock = DockStyle.None
        pic.Location = panel.AutoScrollPosition
        ' For example, a 400×300 panel at zoom 2 gives an 800×600 picture. Each side is at least 1
        ' pixel.
        pic.Size = New Size(Math.Max(1, CInt(panel.ClientSize.Width * zoom)), Math.Max(1, CInt(panel.ClientSize.Height * zoom)))
        pic.Invalidate()
    End Sub

    Private Sub btn_施工_グラフ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_グラフ_コピー.Click, mnu_グラフ_コピー.Click
        copyGraph(pic_施工)
    End Sub

    Private Sub btn_施工_グラフ_出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_施工_グラフ_出力.Click, mnu_グラフ_ファイル出力.Click
        exportGraph(pic_施工)
    End Sub

    Private Sub btn_区間_グラフ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_区間_グラフ_コピー.Click, mnu_区間_グラフ_コピー.Click
        copyGraph(pic_区間)
    End Sub

    Private Sub btn_区間_グラフ_出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_区間_グラフ_出力.Click, mnu_区間_グラフ_出力.Click
        exportGraph(pic_区間)
    End Sub

    Private Sub btn_階層_グラフ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_階層_グラフ_コピー.Click, mnu_階層_グラフ_コピー.Click
        copyGraph(pic_階層)
    End Sub

    Private Sub btn_階層_グラフ_出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_階層_グラフ_出力.Click, mnu_階層_グラフ_出力.Click
        exportGraph(pic_階層)
    End Sub

    Private Sub btn_多層_グラフ_コピー_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_多層_グラフ_コピー.Click, mnu_多層_グラフ_コピー.Click
        copyGraph(pic_多層)
    End Sub

    Private Sub btn_多層_グラフ_出力_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_多層_グラフ_出力.Click, mnu_多層_グラフ_出力.Click
        exportGraph(pic_多層)
    End Sub

    ''' <summary>画像保存の大きさのグラフ（データが無ければ知らせて Nothing）</summary>
    Private Function createGraphImageForFile(ByVal pic As PictureBox) As Image
        Dim us As UserSetting = UserSetting.GetObject(True)
        ' File and clipboard images use the sizes from the user settings, not the on-screen size,
        ' so they do not depend on the window.
        Dim img As Image = createGraphImage(pic, us.画像保存_グラフ_横, us.画像保存_グラフ_縦, False)
        If img Is Nothing Then
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("グラフ_データ無し"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return img
    End Function

    Private Sub copyGraph(ByVal pic As PictureBox)
        Dim img As Image = createGraphImageForFile(pic)
        If img Is Nothing Then Exit Sub
        ' クリップボードが画像を持つので、ここでは破棄しない
        Clipboard.SetImage(img)
    End Sub

    Private Sub exportGraph(ByVal pic As PictureBox)
        ' A pile is required because the proposed file name is built from its 号棟 and 杭番.
        If m_pile Is Nothing Then Exit Sub
        Using sfd As New SaveFileDialog With {.Filter = "PNG (*.png)|*.png|BMP (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg", _
                                               .FileName = m_pile.号棟.Trim() & "_" & m_pile.杭番.Trim() & ".png"}
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If saveGraphImage(pic, sfd.FileName) Then
                ExtMessageBox.Show(ResMessage.GetObject().GetMessage("施工グラフ_出力完了"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Using
    End Sub

    ''' <summary>グラフを画像ファイルに書く（形式は拡張子から：.bmp .jpg .jpeg、他は PNG）</summary>
    Friend Function saveGraphImage(ByVal pic As PictureBox, ByVal fileName As String) As Boolean
        Dim img As Image = createGraphImageForFile(pic)
        If img Is Nothing Then Return False
        Dim fmt As Imaging.ImageFormat = Imaging.ImageFormat.Png
        ' The extension is compared in lower case. For example, "a.JPG" is written as JPEG, while
        ' ".gif" or no extension is written as PNG under the given name.
        Select Case IO.Path.GetExtension(fileName).ToLowerInvariant()
            Case ".bmp" : fmt = Imaging.ImageFormat.Bmp
            Case ".jpg", ".jpeg" : fmt = Imaging.ImageFormat.Jpeg
        End Select
        Try
            img.Save(fileName, fmt)
            Return True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' The image is disposed whether or not the save succeeded.
            img.Dispose()
        End Try
    End Function

#End Region

#Region "印刷"

    ''' <summary>この杭を印刷する（印刷ダイアログで帳票を選び、印刷かプレビュー）</summary>
    Private Sub btn_印刷_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_印刷.Click
        ' Printing needs a pile and at least one row on the 施工 sheet.
        If m_pile Is Nothing OrElse sht_施工.MaxRows = 0 Then
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim pf As PrintForm = App.GetObject().PrintDialogUnit
        ' The print dialog is shared through App, so the callback is set again on every open to
        ' point at this form.
        pf.OnPrintDocument = AddressOf onPrintDocument
        ' The availability flags come from the form's current state, and the results come from the
        ' sheet, so unsaved edits are printed.
        Dim op As New PrintForm.OpenParamT With { _
            .柱状 = rdo_施工_柱状.Checked, _
            .区間データ有り = (m_sectionData IsNot Nothing), _
            .階層データ有り = (m_classDatas.Count > 0), _
            .電流データ有り = (m_pile.電流データ有り = Pile.電流.あり), _
            .階層設定データ有り = (m_classSetting.Count > 0), _
            .多層データ有り = (m_multilayer.Count > 0), _
            .日付リスト = New List(Of Date), _
            .owner = Me, _
            .m_Pile = m_pile, _
            .m_executionResults = sheetToExecutionResults(False), _
            .ss = sht_施工, _
            .tan = True}
        pf.ShowDialog(op)
    End Sub

    ''' <summary>印刷ダイアログで選ばれた帳票を、この杭について作り、印刷かプレビューする</summary>
    Private Sub onPrintDocument(ByVal frm As PrintForm, ByVal print As Boolean)
        Dim docs As List(Of PrintDocument) = createPrintDocuments(frm)
        ' An empty list, meaning nothing was selected or there is no data, shows the same message
        ' as an empty pile.
        If docs.Count = 0 Then
            ExtMessageBox.Show(ResMessage.GetObject().GetMessage("印刷_データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If print Then
            ' Each document is printed separately with its own cloned printer settings.
            For Each doc As PrintDocument In docs
                doc.PrintController = New Print.ImagePrintController()
                doc.Print()
            Next
        Else
            m_previewForm = New PrintPreviewForm(True)
            m_previewForm.ShowPreview(frm, docs)
        End If
    End Sub

    Friend Function createPrintDocuments(ByVal frm As PrintForm) As List(Of PrintDocument)
        Dim docs As New List(Of PrintDocument)
        Dim ers As List(Of ExecutionResult) = sheetToExecutionResults(False)
        If ers.Count = 0 Then Return docs
        ' Printed documents use the header type with the site name, while the on-screen graphs use
        ' 現場名無し.
        Dim rep As HeaderPartData.RepType = HeaderPartData.RepType.現場名有り

        If frm.chk_データ_印刷する.Checked Then
            addDoc(docs, createDataDoc(frm.GetERRepParam()), frm.PageSettings_データ)
        End If
        If frm.chk_グラフ_印刷する.Checked Then
            Dim one As Boolean = (frm.GetGraphPatternER() = GraphPattern.一ページ一グラフ)
            If UserSetting.GetObject(True).グラフ_種類 = UserSetting.グラフ種類t.個別 Then
                Dim gdss As New List(Of Graph.Piece.GraphDataSet) From {Graph.Piece.GraphDataSet.CreateFromMemory(m_pile, ers, m_sectionData, rep, True)}
                ' The cast to PrintDocument gives both branches of If one common type.
                addDoc(docs, If(one, CType(New Print.Piece.NormalGraphDoc(gdss), PrintDocument), New Print.Piece.FourGraphDoc(gdss)), frm.PageSettings_グラフ)
            Else
                Dim gdss As New List(Of Graph.Old2.GraphDataSet) From {Graph.Old2.GraphDataSet.CreateFromMemory(m_pile, ers, rep, m_sectionData, True, True, False)}
                addDoc(docs, If(one, CType(New Print.Old.NormalGraphDoc(gdss), PrintDocument), New Print.Old.FourGraphDoc(gdss)), frm.PageSettings_グラフ)
            End If
        End If
        ' Each optional document is added only when it is checked and the data it needs exists.
        ' Multilayer needs both multilayer data and class settings.
        If frm.chk_区間_印刷する.Checked AndAlso m_sectionData IsNot Nothing Then
            Dim gdss As New List(Of ExecutionManager2013.Graph.OnlySectionData.GraphDataSet) From { _
                ExecutionManager2013.Graph.OnlySectionData.GraphDataSet.CreateFromMemory(m_pile, ers, m_sectionData, rep, True)}
            Dim one As Boolean = (frm.GetGraphPatternSection() = GraphPattern.一ページ一グラフ)
            addDoc(docs, If(one, CType(New Print.OnlySectionData.NormalGraphDoc(gdss), PrintDocument), New Print.OnlySectionData.FourGraphDoc(gdss)), frm.PageSettings_区間)
        End If
        If frm.chk_階層_グラフ_印刷する.Checked AndAlso m_classDatas.Count > 0 Then
            Dim gdss As New List(Of Graph.[Class].ClassDataSet) From {Graph.[Class].ClassDataSet.CreateFromMemory(m_pile, ers, m_classDatas, True)}
            addDoc(docs, New Print.[Class].NormalGraphDoc(gdss), frm.PageSettings_階層_グラフ)
        End If
        If frm.chk_多層_グラフ_印刷する.Checked AndAlso m_multilayer.Count > 0 AndAlso m_classSetting.Count > 0 Then
            Dim gdss As New List(Of Graph.Multilayer.MultilayerDataSet) From { _
                Graph.Multilayer.MultilayerDataSet.CreateFromMemory(m_pile, ers, m_multilayer, m_classSetting, True)}
            addDoc(docs, New Print.Multilayer.NormalGraphDoc(gdss), frm.PageSettings_多層_グラフ)
        End If
        Return docs
    End Function

    ''' <summary>帳票ごとのプリンタ・用紙の設定を写して加える（設定は印刷ダイアログの１つを使い回すため複製する）</summary>
    Private Shared Sub addDoc(ByVal docs As List(Of PrintDocument), ByVal doc As PrintDocument, ByVal settings As PrinterSettings)
        Dim ps As PrinterSettings = CType(settings.Clone(), PrinterSettings)
        doc.PrinterSettings = ps
        ' The page settings are cloned as well and assigned as the document's defaults.
        doc.DefaultPageSettings = CType(settings.DefaultPageSettings.Clone(), PageSettings)
        docs.Add(doc)
    End Sub

    ''' <summary>施工データの帳票（表示深度間隔は印刷ダイアログの条件）</summary>
    Private Function createDataDoc(ByVal prm As ERRepInterval.Param) As PrintDocument
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim rm As ResMessage = ResMessage.GetObject()
        Dim title As String = rm.GetMessage("印刷_施工データ_タイトル")
        ' The custom title replaces the message-resource title only when notation conversion is on
        ' and the title is not empty.
        If us.印刷_データ_表記_変換 AndAlso us.印刷_データ_表記_タイトル.Length > 0 Then title = us.印刷_データ_表記_タイトル
        Dim doc As New ElTabellePrintR2(createPrintSheet(prm))
        doc.DocumentName = title
        doc.Title = New TELVOTOR.LanriVik.Printing.Header(title, us.印刷_データ_フォント_タイトル, HeaderAlign.Center)
        doc.AddHeader(New TELVOTOR.LanriVik.Printing.Header(rm.GetMessage("印刷_施工データ_現場") & " : " & txt_現場名.Text, us.印刷_データ_フォント_ヘッダー, HeaderAlign.Left))
        doc.AddHeader(New TELVOTOR.LanriVik.Printing.Header(rm.GetMessage("印刷_施工データ_担当") & " : " & txt_担当者名.Text, us.印刷_データ_フォント_ヘッダー, HeaderAlign.Left))
        doc.PageNoFont = us.印刷_データ_フォント_ページ番号
        doc.DrawPageNo = us.印刷_データ_ページ番号描画
        doc.AutoColumnSize = us.印刷_データ_均等割り
        Return doc
    End Function

    ''' <summary>
    ''' 印刷用のシート：施工データシートの表示列と、表示深度間隔で残る行。表記の変換が有効なら列見出しを置き換える。
    ''' </summary>
    Friend Function createPrintSheet(ByVal prm As ERRepInterval.Param) As Sheet
        Dim us As UserSetting = UserSetting.GetObject(True)
        Dim s As New Sheet
        s.MaxColumns = sht_施工.MaxColumns
        ' The print sheet starts with no rows and grows one row for each row that survives the
        ' filter.
        s.MaxRows = 0
        For c As Integer = 0 To sht_施工.MaxColumns - 1
            Dim caption As String = sht_施工.ColumnHeaders(c).Caption
            ' The setting field is looked up by name from the column's enum name. For example,
            ' column 深度 reads 印刷_データ_表記_カラム_深度. If the field is missing, the sheet's caption is
            ' kept, and a literal "\n" becomes a line break.
            Dim f As Reflection.FieldInfo = GetType(UserSetting).GetField("印刷_データ_表記_カラム_" & CType(c, COL_施工).ToString())
            If us.印刷_データ_表記_変換 AndAlso f IsNot Nothing AndAlso CStr(f.GetValue(us)).Length > 0 Then
                caption = CStr(f.GetValue(us)).Replace("\n", vbCrLf)
            End If
            s.ColumnHeaders(c).Caption = caption
            s.ColumnHeaders(c).Font = us.印刷_データ_フォント_カラム
            ' Hidden state and width are copied, so printed columns match the screen.
            s.Columns(c).Hidden = sht_施工.Columns(c).Hidden
            s.Columns(c).Width = sht_施工.Columns(c).Width
            s.Columns(c).Font = us.印刷_データ_フォント_リスト
        Next
        Dim pass As List(Of Boolean) = getPass(sheetToExecutionResults(False), prm)
        For r As Integer = 0 To sht_施工.MaxRows - 1
            ' Rows whose pass flag is True are dropped, and the kept rows are packed together.
            ' Cell values and text colours are copied, but background colours are not.
            If pass(r) Then Continue For
            Dim row As Integer = s.MaxRows
            s.MaxRows += 1
            For c As Integer = 0 To sht_施工.MaxColumns - 1
                s.Item(c, row).Value = sht_施工.Item(c, r).Value
                s.Item(c, row).ForeColor = sht_施工.Item(c, r).ForeColor
            Next
        Next
        Return s
    End Function

#End Region

#Region "Excel連携"

    ''' <summary>表示中の施工データを Excel のブックにして Excel で開く</summary>
    Private Sub btn_Excel連携_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Excel連携.Click
        If m_pile Is Nothing Then Exit Sub
        Dim rm As ResMessage = ResMessage.GetObject()
        If ExtMessageBox.Show(rm.GetMessage("施工データ_Excel連携説明"), Nothing, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> DialogResult.OK Then
            Exit Sub
        End If
        Dim excelApp As Object = Nothing
        ' CreateObject is late-bound, and any failure is swallowed, so excelApp stays Nothing and
        ' the message below is shown.
        Try
            excelApp = CreateObject("Excel.Application")
        Catch ex As Exception
        End Try
        If excelApp Is Nothing Then
            ExtMessageBox.Show(rm.GetMessage("施工データ_Excel連携不可"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        stlbl_メッセージ.Text = rm.GetMessage("施工データ_Excel連携処理中")
        Me.Cursor = Cursors.WaitCursor
        Try
            ' The workbook goes to the temp folder under the name 号棟_杭番.xls and is opened from
            ' there.
            Dim fileName As String = IO.Path.Combine(IO.Path.GetTempPath(), m_pile.号棟.Trim() & "_" & m_pile.杭番.Trim() & ".xls")
            writeExcel(fileName)
            excelApp.Workbooks.Open(fileName)
            excelApp.Visible = True
            stlbl_メッセージ.Text = rm.GetMessage("施工データ_Excel連携開始")
        Catch ex As Exception
            stlbl_メッセージ.Text = ""
            ExtMessageBox.Show(rm.GetMessage("施工データ_Excel連携エラー") & vbCrLf & ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The cursor is reset after both success and failure. The status text keeps its success
        ' message, or is cleared on error.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>施工データシートの表示中の列と行を .xls に書く（１行目は列見出し）</summary>
    Friend Sub writeExcel(ByVal fileName As String)
        Dim book As New C1.C1Excel.C1XLBook()
        Dim xs As C1.C1Excel.XLSheet = book.Sheets(0)
        ' The xls sheet is named 号棟-杭番, with both parts trimmed.
        xs.Name = m_pile.号棟.Trim() & "-" & m_pile.杭番.Trim()
        ' col counts only visible columns, so a hidden column leaves no gap. For example, sheet
        ' columns 0, 1, 2 with column 1 hidden become xls columns 0 and 1. Row 0 holds captions,
        ' and data starts at row 1, skipping hidden rows.
        Dim col As Integer = 0
        For c As Integer = 0 To sht_施工.MaxColumns - 1
            If sht_施工.Columns(c).Hidden Then Continue For
            xs(0, col).Value = sht_施工.ColumnHeaders(c).Caption
            Dim row As Integer = 1
            For r As Integer = 0 To sht_施工.MaxRows - 1
                If sht_施工.Rows(r).Hidden Then Continue For
                xs(row, col).Value = sht_施工.Item(c, r).Value
                row += 1
            Next
            col += 1
        Next
        book.Save(fileName, C1.C1Excel.FileFormat.Default)
    End Sub

#End Region

End Class
