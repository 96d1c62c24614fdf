''' <summary>
''' Exercises SettingsForm through the shared base. Values set on its controls must reach
''' UserSetting after OK, survive a reload and show in a new form. A settings file must round-trip a
''' value through export, reset and import. OK must be refused while no read device is selected.
''' Saving writes the user's real settings file, so 元 captures its bytes at construction and 戻す
''' restores them from a Finally.
''' </summary>
Public Class 設定Tests
    Inherits 画面試験

    Private ReadOnly 設定ファイル As String = Path.Combine(AppFolder.GetUserPath(), "UserSetting.xml")
    ''' <summary>
    ''' Nothing means no file existed, so 戻す deletes whatever OK wrote.
    ''' </summary>
    Private ReadOnly 元 As Byte() = If(File.Exists(設定ファイル), File.ReadAllBytes(設定ファイル), Nothing)

    ''' <summary>OK が書いた利用者の設定ファイルを試験の前に戻す</summary>
    Private Sub 戻す()
        If 元 Is Nothing Then File.Delete(設定ファイル) Else File.WriteAllBytes(設定ファイル, 元)
    End Sub

    <Fact>
    Public Sub 各タブの設定をOKで保存すると読み直した設定と次の画面に出る()
        Try
            Dim sf As SettingsForm = 開く(New SettingsForm())
            部品(Of CheckBox)(sf, "chk_破損データの補正").Checked = False
            部品(Of CheckBox)(sf, "chk_表示_日時").Checked = True
            部品(Of Control)(sf, "txt_フィルタリング_深度_条件").Text = "9.5"
            部品(Of TabControl)(sf, "tbc_Main").SelectedIndex = 2
            Dim lst As ListBox = 部品(Of ListBox)(sf, "lst_フィルタリング_優先順位")
            Dim 前 As String = String.Join(",", lst.Items.Cast(Of Object))
            lst.SelectedIndex = 0
            押す(sf, "btn_フィルタリング_優先順位_下")
            Dim 順 As String = String.Join(",", lst.Items.Cast(Of Object))
            ' Moving the first entry down swaps the first two, e.g. "a,b,c" becomes "b,a,c"; this
            ' assumes three entries.
            Assert.Equal(前.Split(","c)(1) & "," & 前.Split(","c)(0) & "," & 前.Split(","c)(2), 順)
            部品(Of CheckBox)(sf, "chk_杭一覧_着点最大値").Checked = True
            部品(Of ComboBox)(sf, "cbo_杭一覧_深度最大種類").SelectedIndex = 2
            部品(Of CheckBox)(sf, "chk_区間_グラフ表示").Checked = False
            部品(Of CheckBox)(sf, "chk_階層_小数点位置調整").Checked = True
            部品(Of NumericUpDown)(sf, "num_その他_羽根枚数").Value = 6
            ' OK raises no message box when valid input is saved.
            Assert.Empty(答えて(Sub() 押す(sf, "btn_OK")))

            ' Dropping the cached instance makes GetObject(True) read the saved file again.
            UserSetting.ReplaceInstance(Nothing)
            Dim u As UserSetting = UserSetting.GetObject(True)
            ' Combo index 2 is expected to be stored as 1 in 杭最大値_着点_タイプ.
            Assert.Equal({"False", "True", "9.5", "2", "False", "1", "6"}, {u.CF機械不具合対応.ToString(), u.日時表示.ToString(), u.フィルタリング_深度_条件.ToString(),
                CInt(u.杭最大値_着点_タイプ).ToString(), u.SectionGraph_ExecutionTab.ToString(), u.階層データ_実施流量_小数点位置調整.ToString(), u.羽根枚数_初期値.ToString()})
            Dim sf2 As SettingsForm = 開く(New SettingsForm())
            ' The new form shows depth 9.5 as "9.50", the combo text for the chosen entry, and the
            ' swapped priority order.
            Assert.Equal({"True", "9.50", "着底範囲の最大値", "6", 順}, {部品(Of CheckBox)(sf2, "chk_表示_日時").Checked.ToString(), 部品(Of Control)(sf2, "txt_フィルタリング_深度_条件").Text,
                部品(Of ComboBox)(sf2, "cbo_杭一覧_深度最大種類").Text, 部品(Of NumericUpDown)(sf2, "num_その他_羽根枚数").Value.ToString(), String.Join(",", 部品(Of ListBox)(sf2, "lst_フィルタリング_優先順位").Items.Cast(Of Object))})
        Finally
            戻す()
        End Try
    End Sub

    <Fact>
    Public Sub 設定ファイルの書き出しと読み込みと初期化()
        Dim sf As SettingsForm = 開く(New SettingsForm())
        Dim 羽根 As NumericUpDown = 部品(Of NumericUpDown)(sf, "num_その他_羽根枚数")
        Dim fn As String = Path.Combine(作業, "設定.xml")
        ' The value 7 goes into the shared settings before export. Reset then sets the form to 4,
        ' and import must bring 7 back.
        UserSetting.GetObject(True).羽根枚数_初期値 = 7
        ' The file dialog is answered with fn and recorded as "ファイル:設定.xml".
        Assert.Equal({"ファイル:設定.xml"}, 答えて(Sub() 押す(sf, "btn_エクスポート"), fn))
        Assert.Equal({文言("設定_初期化確認")}, 答えて(Sub() 押す(sf, "btn_初期化"), DialogResult.Yes))
        Assert.Equal(4D, 羽根.Value)
        Assert.Equal({"ファイル:設定.xml"}, 答えて(Sub() 押す(sf, "btn_インポート"), fn))
        Assert.Equal(7D, 羽根.Value)

        部品(Of TabControl)(sf, "tbc_Main").SelectedIndex = 6
        Dim db As Control = 部品(Of Control)(sf, "txt_SQLite_Datasource")
        Assert.Equal(UserSetting.GetObject(True).SQLite_Datasource, db.Text)
        答えて(Sub() 押す(sf, "btn_共有設定_初期化"), DialogResult.Yes)
        ' Resetting the shared settings replaces the datasource path with this placeholder text.
        Assert.Equal("|FBAllUsersDir|\EM2013DB.db", db.Text)
    End Sub

    <Fact>
    Public Sub 読込デバイスが無ければOKでも閉じずに知らせ_入力は残り何も保存しない()
        ' The form is not opened through 開く because it is shown modally below, so it is disposed
        ' here.
        Dim sf As New SettingsForm()
        Dim 機器 As String() = {"chk_CFカードを利用する", "chk_メモリカードを利用する", "chk_新タッチパネルデータ利用"}
        Dim 文 As List(Of String) = Nothing
        Dim 残り As String = Nothing
        Dim 閉じた As Integer = 0
        AddHandler sf.FormClosed, Sub() 閉じた += 1
        ' All steps run in Shown, because ShowDialog blocks the test until the form closes.
        AddHandler sf.Shown, Sub()
                                 For Each n As String In 機器
                                     部品(Of CheckBox)(sf, n).Checked = False
                                 Next
                                 文 = 答えて(Sub() 押す(sf, "btn_OK"))
                                 ' 閉じたか（回数）と入力を見てから取消で閉じる
                                 sf.BeginInvoke(New MethodInvoker(Sub()
                                                                      残り = 閉じた & ":" & String.Join(",", 機器.Select(Function(n) 部品(Of CheckBox)(sf, n).Checked))
                                                                      ' Close runs after the refused OK's message box has
                                                                      ' closed, and it ends ShowDialog.
                                                                      sf.Close()
                                                                  End Sub))
                             End Sub
        sf.ShowDialog()
        sf.Dispose()
        Assert.Equal({文言("設定_読込デバイス未選択")}, 文)
        ' "0" shows the form never closed on OK, and the unchanged CFカード利用 shows nothing was
        ' saved.
        Assert.Equal({"0:False,False,False", "True"}, {残り, UserSetting.GetObject(True).CFカード利用.ToString()})
    End Sub
End Class
