Imports System.Reflection

''' <summary>印刷画面（全部・1本）の帳票の選択、杭の絞り込み、用紙の設定、印刷とプレビューの呼び出し。</summary>
Public Class 印刷画面Tests
    Inherits 印刷試験

    ''' <summary>
    ''' Returns, in a fixed order and joined by commas, the names of the reports whose 印刷する check
    ''' box is ticked, so a test can see what the form selected.
    ''' </summary>
    Private Shared Function 印刷する(ByVal f As PrintForm) As String
        Return String.Join(",", {"杭一覧", "データ", "グラフ", "区間", "階層_グラフ", "多層_グラフ", "多層日報_グラフ", "総括表_グラフ"}.Where(
            Function(n) 部品(Of CheckBox)(f, "chk_" & n & "_印刷する").Checked))
    End Function

    <Fact>
    Public Sub 全部は杭一覧から1本は杭ごとの帳票を選んで開き何も選ばなければ印刷できない()
        印刷画面(PrintForm.OpenModeT.全部, 開く条件(), Sub(f)
            ' All-reports mode shows eight tabs and ticks only the pile list on opening.
            Assert.Equal(8, 部品(Of TabControl)(f, "tbc_Main").TabPages.Count)
            Assert.Equal("杭一覧", 印刷する(f))
            部品(Of CheckBox)(f, "chk_杭一覧_印刷する").Checked = False
            ' With no report ticked, neither print nor preview is enabled.
            Assert.False(部品(Of Button)(f, "btn_印刷").Enabled OrElse 部品(Of Button)(f, "btn_プレビュー").Enabled)
        End Sub)
        設定.ClassDataEnabled = False
        ' 1本は杭の画面から開くときと同じく日付の候補は空
        印刷画面(PrintForm.OpenModeT.パイル画面データ, New PrintForm.OpenParamT With {.多層データ有り = True, .日付リスト = New List(Of Date)}, Sub(f)
            ' In single-pile mode with class data disabled, four tabs remain. Section printing is
            ' disabled because this open parameter does not set 区間データ有り.
            Assert.Equal({"施工データ", "施工グラフ", "区間グラフ", "杭打設結果表"}, 部品(Of TabControl)(f, "tbc_Main").TabPages.Cast(Of TabPage).Select(Function(t) t.Text))
            Assert.Equal("データ,グラフ", 印刷する(f))
            Assert.False(部品(Of CheckBox)(f, "chk_区間_印刷する").Enabled)
            ' 区間のタブも印刷する杭の選び方を出す
            部品(Of TabControl)(f, "tbc_Main").SelectedTab = 部品(Of TabPage)(f, "tab_区間グラフ")
            Assert.True(部品(Of GroupBox)(f, "grp_区間_印刷対象").Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub 杭は全てか号棟杭番の範囲か個別か施工日の重なりで絞る()
        印刷画面(PrintForm.OpenModeT.全部, 開く条件(日付範囲:=True), Sub(f)
            ' Returns the numbers of piles A/1 to A/4 that pass the filter for a single day, e.g.
            ' "1234" when all pass.
            Dim 通る = Function(日付 As Date) String.Join("", Enumerable.Range(1, 4).Select(Function(i) If(f.CheckValidation_施工データ("A", CStr(i), 日付, 日付), i.ToString(), "")))
            ' 日付範囲（5/11〜5/11）で開いた
            Assert.Equal({"", "1234", ""}, {通る(#5/10/2024#), 通る(#5/11/2024#), 通る(#5/12/2024#)})
            ' A 5/10–5/12 span overlaps the opened 5/11 range, so it passes.
            Assert.True(f.CheckValidation_施工データ("A", "1", #5/10/2024#, #5/12/2024#))
            部品(Of RadioButton)(f, "rdo_データ_範囲指定").Checked = True
            ' Range mode with no start or end chosen lets every pile through.
            Assert.Equal("1234", 通る(#5/10/2024#))
            部品(Of ComboBox)(f, "cbo_データ_範囲指定_号棟杭番_開始").Text = "号棟:A,杭番:2"
            部品(Of ComboBox)(f, "cbo_データ_範囲指定_号棟杭番_終了").Text = "号棟:A,杭番:3"
            ' The range A/2 to A/3 passes piles 2 and 3 only.
            Assert.Equal("23", 通る(#5/10/2024#))
            部品(Of RadioButton)(f, "rdo_データ_個別指定").Checked = True
            ' Individual mode passes no pile until a slot names one; here slot 3 names A/4.
            Assert.Equal("", 通る(#5/10/2024#))
            部品(Of ComboBox)(f, "cbo_データ_個別指定_号棟杭番3").Text = "号棟:A,杭番:4"
            Assert.Equal("4", 通る(#5/10/2024#))
            部品(Of RadioButton)(f, "rdo_データ_全て").Checked = True
            ' 全て ignores the date, so even 5/12 passes all four piles.
            Assert.Equal("1234", 通る(#5/12/2024#))
        End Sub)
    End Sub

    <Fact>
    Public Sub 印刷とプレビューは帳票作りを呼び失敗は知らせる_表示深度間隔とグラフの方法は画面から取る()
        Dim calls As New List(Of Boolean)
        Dim msgs As List(Of String) = Nothing
        印刷画面(PrintForm.OpenModeT.施工データとグラフ, New PrintForm.OpenParamT With {.日付リスト = New List(Of Date)}, Sub(f)
            ' The hook replaces real document building. Its flag is False for preview and True for
            ' print, which gives the {False, True} checked after the form closes.
            f.OnPrintDocument = Sub(frm, print) calls.Add(print)
            部品(Of Button)(f, "btn_プレビュー").PerformClick()
            部品(Of Button)(f, "btn_印刷").PerformClick()
            ' A throwing hook must lead to a message box with the exception text and leave the
            ' form enabled.
            f.OnPrintDocument = Sub(frm, print)
                Throw New InvalidOperationException("紙切れ")
            End Sub
            msgs = 答えて(Sub() 部品(Of Button)(f, "btn_印刷").PerformClick())
            Assert.True(f.Enabled)

            部品(Of CheckBox)(f, "chk_データ_表示深度間隔").Checked = True
            部品(Of NumericUpDown)(f, "num_データ_表示深度間隔").Value = 15
            部品(Of RadioButton)(f, "rdo_データ_開始位置基準").Checked = True
            Dim prm As ERRepInterval.Param = f.GetERRepParam()
            ' With the interval box ticked, 全深度表示 is False and the start-position base is on. The
            ' interval reads back as 10, and the saved 深度間隔 is also 10.
            Assert.Equal({"False", "10", "True", "True"}, {prm.全深度表示.ToString(), prm.間隔.ToString(), prm.開始位置基準.ToString(), prm.柱状.ToString()})
            Assert.Equal(10, 設定.深度間隔)
            ' PictureBox.OnClick is protected, so reflection raises the click that selects graph
            ' method 2.
            GetType(PictureBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(部品(Of PictureBox)(f, "pic_グラフ_方法2"), {EventArgs.Empty})
            Assert.Equal(GraphPattern.一ページ多グラフ, f.GetGraphPatternER())
        End Sub)
        Assert.Equal({False, True}, calls)
        Assert.Equal({"紙切れ"}, msgs)
        ' The chosen graph method has been stored in the settings by the time the form is closed.
        Assert.Equal(CInt(GraphPattern.一ページ多グラフ), 設定.印刷方法_グラフ)
    End Sub

    ''' <summary>次に開く用紙設定画面で 操作 をして OK を押す</summary>
    Private Shared Sub 用紙設定で(ByVal 操作 As Action(Of PrintPreviewFormSetting))
        ' Polls every 50 ms for the next visible page-setup dialog, runs 操作 on it and presses OK.
        ' Call it before the click that opens the dialog, since that click does not return until
        ' the dialog closes.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
            Dim d As PrintPreviewFormSetting = Application.OpenForms.OfType(Of PrintPreviewFormSetting)().FirstOrDefault(Function(x) x.Visible)
            If d Is Nothing Then Return
            t.Stop()
            操作(d)
            部品(Of Button)(d, "btn_OK").PerformClick()
        End Sub
        t.Start()
    End Sub

    <Fact>
    Public Sub 用紙設定は帳票ごとに余白と向きと用紙を覚え多層は横向きしか受けない()
        ' Built without being shown, so the summary report's page settings can be read and written
        ' directly.
        Dim pf As New PrintForm(PrintForm.OpenModeT.全部)
        ' 総括表の既定は A3 横（プリンタの用紙一覧から種類で探す）
        Dim ps As PrinterSettings = pf.PageSettings_総括表_グラフ
        Assert.Equal({PaperKind.A3.ToString(), "True"}, {ps.DefaultPageSettings.PaperSize.Kind.ToString(), ps.DefaultPageSettings.Landscape.ToString()})
        ' A4 is looked up in the printer's own paper list by kind.
        ps.DefaultPageSettings.PaperSize = ps.PaperSizes.Cast(Of PaperSize).First(Function(p) p.Kind = PaperKind.A4)
        pf.PageSettings_総括表_グラフ = ps
        ' Assigning the settings back stores the paper kind as an integer in the user settings.
        Assert.Equal(CInt(PaperKind.A4), 設定.印刷_総括表_グラフ_印刷サイズ)
        pf.Dispose()

        Dim msgs As List(Of String) = Nothing
        印刷画面(PrintForm.OpenModeT.全部, 開く条件(), Sub(f)
            用紙設定で(Sub(d)
                部品(Of RadioButton)(d, "rdo_向き_横").Checked = True
                部品(Of NumericUpDown)(d, "nud_余白_左").Value = 10
            End Sub)
            部品(Of Button)(f, "btn_杭一覧_ページ設定").PerformClick()
            部品(Of TabControl)(f, "tbc_Main").SelectedTab = 部品(Of TabPage)(f, "tab_杭打設結果表")
            部品(Of CheckBox)(f, "chk_多層_グラフ_印刷する").Checked = True
            用紙設定で(Sub(d) 部品(Of RadioButton)(d, "rdo_向き_縦").Checked = True)
            ' Asking for portrait on the multilayer report is refused with a message, and its
            ' landscape setting stays True.
            msgs = 答えて(Sub() 部品(Of Button)(f, "btn_多層_グラフ_ページ設定").PerformClick())
        End Sub)
        ' The left margin of 10 is saved as 39, which matches 10 mm in hundredths of an inch (10 ÷
        ' 0.254 = 39.37).
        Assert.Equal({"True", "39"}, {設定.印刷_杭一覧_横向き.ToString(), 設定.印刷_杭一覧_マージン_左.ToString()})
        Assert.Equal({ResMessage.GetObject().GetMessage("印刷_階層_縦ダメ")}, msgs)
        Assert.True(設定.印刷_多層_グラフ_横向き)
    End Sub
End Class
