''' <summary>App.Main から、DB の用意、確認、メイン画面まで。閉じると設定を保存する。</summary>
Public Class 起動Tests
    Inherits メイン試験

    <Fact>
    Public Sub テンプレートから作ったDBでメイン画面を出し_閉じると設定を保存する()
        ' The work folder is new, so no database exists until DBを作る runs.
        Assert.False(File.Exists(us.SQLite_Datasource))
        DBを作る()
        Dim 見た As New List(Of String)
        ' This timer runs alongside the one inside 答えて. Once the main form is visible and enabled,
        ' it records the selected tab and the ribbon tab count a single time, widens the form and
        ' closes it.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim f As MainForm = Application.OpenForms.OfType(Of MainForm).FirstOrDefault(Function(x) x.Visible AndAlso x.Enabled)
                                   If f Is Nothing OrElse 見た.Count > 0 Then Return
                                   見た.Add(部品(Of C1.Win.C1Command.C1DockingTab)(f, "dtbc_Main").SelectedTab.Name)
                                   見た.Add(部品(Of C1.Win.C1Ribbon.C1Ribbon)(f, "rbn_Main").Tabs.Count.ToString())
                                   f.Width = 1000
                                   ' BeginInvoke queues Close to run after the tick returns.
                                   ' Closing raises the exit confirmation, which 答えて answers with
                                   ' Yes.
                                   f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                               End Sub
            t.Start()
            Assert.Equal({文言("アプリ_終了確認")}, 答えて(AddressOf App.Main, DialogResult.Yes))
        End Using
        Assert.Equal({"dtab_現場検索", "3"}, 見た)
        Assert.Equal("2013", dm.SysSetting.DBType)
        Dim saved As New UserSetting
        saved.Load(Path.Combine(作業, us.GetFileName()))
        ' The width set before closing is read from the settings file in the work folder, which
        ' shows the settings were saved on close.
        Assert.Equal(1000, saved.Width)
    End Sub

    <Fact>
    Public Sub DBの版がプログラムより新しければ知らせて終わる()
        Dim v As String = DBを作る(1)
        ' The message shows the first five characters of the shifted version followed by ".0".
        Assert.Equal({文言("DBバージョン新しすぎ", v.Substring(0, 5) & ".0")}, 答えて(AddressOf App.Main))
        ' 画面の用意（現場検索タブを選ぶ）の前に終わっている
        Assert.NotEqual("dtab_現場検索", 部品(Of C1.Win.C1Command.C1DockingTab)(Application.OpenForms.OfType(Of MainForm).Single(), "dtbc_Main").SelectedTab.Name)
    End Sub

    <Fact>
    Public Sub 自動運転ツールが置いてあればそのグループを出す()
        ' The folder is placed two levels above the startup folder.
        Dim 置き場 As String = Path.Combine(Application.StartupPath, "..", "..", "OBTAVAN")
        Directory.CreateDirectory(Path.Combine(置き場, "OBTAVAN 自動運転ツール"))
        File.WriteAllText(Path.Combine(置き場, "OBTAVAN 自動運転ツール", "GITouchPanel.Monitor.exe"), "")
        Try
            Assert.True(部品(Of C1.Win.C1Ribbon.RibbonGroup)(開く(), "rgrp_自動運転ツール").Visible)
        Finally
            ' It is deleted in Finally so the folder cannot affect other tests, even when the
            ' assertion fails.
            Directory.Delete(置き場, True)
        End Try
    End Sub
End Class
