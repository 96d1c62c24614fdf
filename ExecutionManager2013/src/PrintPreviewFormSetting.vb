' A dialog that lets the user edit a PageSettings object's orientation, paper size, print
' resolution and margins, with a PrinterSettings object supplying the available choices. The
' constructor stores both objects and the two visibility flags. The Load handler then fills the
' page tab from the current settings and converts the margins into millimetre spin boxes. Clicking
' OK runs the two apply methods, which write the chosen values back into the same PageSettings
' instance the caller passed in, so the caller sees the changes without copying anything back.
Imports BrirozaMaterial.Forms
Imports ValsariaControls
Public Class PrintPreviewFormSetting
    Private m_pageSettings As System.Drawing.Printing.PageSettings
    Private m_printerSettings As System.Drawing.Printing.PrinterSettings
    Private m_showPaperSize As Boolean = False
    Private m_showPrinterResolution As Boolean = False
    ''' <summary>
    ''' Keyed by the integer values of PrinterResolutionKind (Custom 0, Draft -1, Low -2, Medium -3,
    ''' High -4), giving a display label for each kind.
    ''' </summary>
    Private m_resolutionString As New Dictionary(Of Integer, String)       '解像度のカインドコード
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pgs">変更する用紙設定</param>
    ''' <param name="prts">プリンタの設定</param>
    ''' <param name="showPaperSize">用紙サイズ設定画面を表示するかを指定します</param>
    ''' <param name="showPrinterResolution">印刷品質設定を表示するかを指定します</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pgs As System.Drawing.Printing.PageSettings, _
                   ByVal prts As System.Drawing.Printing.PrinterSettings, _
                   Optional ByVal showPaperSize As Boolean = True, _
                   Optional ByVal showPrinterResolution As Boolean = True)

        '　この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '　InitializeComponent() 呼び出しの後で初期化処理を追加します。

        m_pageSettings = pgs
        m_printerSettings = prts
        m_showPaperSize = showPaperSize
        m_showPrinterResolution = showPrinterResolution

        '解像度のカインドコードの意味を代入
        m_resolutionString.Clear()
        ' The Custom entry is never read by createResolutionString, because kind 0 takes the dpi
        ' branch there instead.
        m_resolutionString.Add(0, "カスタム解像度")
        m_resolutionString.Add(-1, "ドラフト品質解像度")
        m_resolutionString.Add(-4, "高解像度")
        m_resolutionString.Add(-2, "低解像度")
        m_resolutionString.Add(-3, "中解像度")
    End Sub
    ''' <summary>
    ''' 解像度を表す文字列を返します
    ''' </summary>
    ''' <param name="pr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function createResolutionString(ByVal pr As System.Drawing.Printing.PrinterResolution) As Object
        Dim str As String = ""
        ' A custom resolution is shown by its horizontal dpi only, so X = 600 gives "600dpi".
        ' Every other kind gets its label from the dictionary.
        If CInt(pr.Kind) = 0 Then
            'カスタム解像度の場合
            str = pr.X.ToString() & "dpi"
        Else
            str = m_resolutionString(CInt(pr.Kind))
        End If
        Return str
    End Function
    ''' <summary>
    ''' 「ページ」タブを初期化します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_ページ()
        If m_pageSettings.Landscape Then
            '印刷の向き
            rdo_向き_横.Checked = True
        Else
            rdo_向き_縦.Checked = True
        End If

        'プリンタが選択している用紙サイズの一覧を取得して表示
        cbo_用紙サイズ.Items.Clear()

        ' When paper size is hidden, the combo is left empty. applyTab_ページ relies on this: with no
        ' selected item, the existing paper size stays unchanged.
        If m_showPaperSize Then
            Dim pss As System.Drawing.Printing.PrinterSettings.PaperSizeCollection = m_printerSettings.PaperSizes

            Dim defPs As System.Drawing.Printing.PaperSize = m_pageSettings.PaperSize
            For Each ps As System.Drawing.Printing.PaperSize In pss
                Dim cbi As New ComboBoxItem(Of System.Drawing.Printing.PaperSize)(ps.PaperName, ps)
                cbo_用紙サイズ.Items.Add(cbi)
                ' Custom sizes all share one Kind, so they are also matched by width and height.
                If ps.Kind = defPs.Kind AndAlso _
                (ps.Kind <> System.Drawing.Printing.PaperKind.Custom OrElse _
                (ps.Width = defPs.Width AndAlso ps.Height = defPs.Height)) Then
                    ' Each match overwrites the selection, so the last matching entry ends up
                    ' selected. If nothing matches, no item is selected and OK keeps the current
                    ' paper size.
                    cbo_用紙サイズ.SelectedItem = cbi
                End If
            Next
        Else
            '設定をするコントロールを隠す
            lbl_用紙サイズ.Visible = False
            cbo_用紙サイズ.Visible = False
        End If

        If m_showPrinterResolution Then
            'プリンタが選択している印刷品質(解像度)の一覧を取得して表示
            lbl_印刷品質.Visible = True
            cbo_印刷品質.Visible = True
            cbo_印刷品質.Items.Clear()
            Dim prrs As System.Drawing.Printing.PrinterSettings.PrinterResolutionCollection = m_printerSettings.PrinterResolutions
            Dim defPrr As System.Drawing.Printing.PrinterResolution = m_pageSettings.PrinterResolution
            For Each prr As System.Drawing.Printing.PrinterResolution In prrs
                Dim str As String = CStr(createResolutionString(prr))
                Dim cbi As New ComboBoxItem(Of System.Drawing.Printing.PrinterResolution)(str, prr)
                cbo_印刷品質.Items.Add(cbi)
                ' An entry is preselected only when its kind, X and Y all equal the page's current
                ' resolution.
                If prr.Kind = defPrr.Kind And _
                prr.X = defPrr.X And _
                prr.Y = defPrr.Y Then
                    cbo_印刷品質.SelectedItem = cbi
                End If
            Next
        Else
            lbl_印刷品質.Visible = False
            cbo_印刷品質.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' 「余白」タブを初期化します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_余白()
        ' Margins are stored in hundredths of an inch, and multiplying by 0.254 converts them to
        ' millimetres, so 100 becomes 25.4 mm.
        nud_余白_上.Value = CDec(m_pageSettings.Margins.Top * 0.254)
        nud_余白_左.Value = CDec(m_pageSettings.Margins.Left * 0.254)
        nud_余白_右.Value = CDec(m_pageSettings.Margins.Right * 0.254)
        nud_余白_下.Value = CDec(m_pageSettings.Margins.Bottom * 0.254)
    End Sub
    ''' <summary>
    ''' 「ページ」タブの設定を実際に更新します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub applyTab_ページ()
        ''印刷の向き
        m_pageSettings.Landscape = rdo_向き_横.Checked
        ''用紙サイズ
        Dim sel1 As ComboBoxItem(Of System.Drawing.Printing.PaperSize) = DirectCast(cbo_用紙サイズ.SelectedItem, ComboBoxItem(Of System.Drawing.Printing.PaperSize))
        ' The combo is empty when paper size was hidden, so this guard keeps the original paper
        ' size in that case.
        If sel1 IsNot Nothing Then
            m_pageSettings.PaperSize = sel1.Data
        End If
        ''印刷品質
        If m_showPrinterResolution Then
            ' The resolution is only written back when its controls were shown and filled during
            ' Load.
            Dim sel2 As ComboBoxItem(Of System.Drawing.Printing.PrinterResolution) = DirectCast(cbo_印刷品質.SelectedItem, ComboBoxItem(Of System.Drawing.Printing.PrinterResolution))
            If sel2 IsNot Nothing Then
                m_pageSettings.PrinterResolution = sel2.Data
            End If
        End If
    End Sub
    ''' <summary>
    ''' 「余白」タブの設定を実際に更新します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub applyTab_余白()
        ' This reverses the millimetre conversion, and CInt rounds to the nearest integer, so 10
        ' mm / 0.254 = 39.37 is stored as 39 hundredths of an inch.
        m_pageSettings.Margins.Top = CInt(Convert.ToDouble(nud_余白_上.Value) / 0.254)
        m_pageSettings.Margins.Left = CInt(Convert.ToDouble(nud_余白_左.Value) / 0.254)
        m_pageSettings.Margins.Right = CInt(Convert.ToDouble(nud_余白_右.Value) / 0.254)
        m_pageSettings.Margins.Bottom = CInt(Convert.ToDouble(nud_余白_下.Value) / 0.254)
    End Sub

    Private Sub PrintPreviewFormSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers the enumeration of the printer's paper sizes and resolutions.
        Me.Cursor = Cursors.WaitCursor

        initializeTab_ページ()

        initializeTab_余白()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        Me.Cursor = Cursors.WaitCursor

        ' Both tabs write directly into the caller's PageSettings object, so the changes take
        ' effect as soon as OK is clicked.
        applyTab_ページ()

        applyTab_余白()

        Me.Cursor = Cursors.Default
    End Sub
End Class
