' Provides an address picker with three tabs: cascading combo boxes that go from 都道府県 to 市区町村 to
' 町域, a keyword search, and a postal-code search. All lookups go through DataMediator.GetObject().
' Each selection handler clears the lower levels before refilling them, so a lower box never shows
' entries for an earlier parent. Pressing OK copies the active tab's combo text into
' m_selectedText, which callers read through SelectedText. On Load, the tabs are reset only while
' that text is still blank.
Imports TELVOTOR.LanriVik.Control
Public Class AddressForm

    ''' <summary>
    ''' Starts empty and is set only by btn_OK_Click. frm_住所_Load checks it, so once it holds a
    ''' value, a later Load leaves the tabs' previous contents alone.
    ''' </summary>
    Private m_selectedText As String = ""


    Public ReadOnly Property SelectedText() As String
        Get
            Return m_selectedText
        End Get
    End Property

#Region "タブ_階層別処理"

    ''' <summary>タブ_階層別の初期化をおこないます。</summary>
    ''' <remarks></remarks>
    Private Sub initializeTab_階層別()
        ' The form is disabled while the list loads and re-enabled afterwards, so the user cannot
        ' pick from a half-filled combo.
        Dim dMain As DataMediator = DataMediator.GetObject
        ' ロード中にコントロールを操作できてしまうため、一旦無効にする
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        ' All three levels are cleared so no city or town from an earlier prefecture remains once
        ' the prefecture list is rebuilt.
        cbo_階層別_都道府県.Items.Clear()
        cbo_階層別_市区町村.Items.Clear()
        cbo_階層別_町域.Items.Clear()

        ' 都道府県を取得
        Dim addressLevel1List As List(Of AddressLevel1) = dMain.LoadAddressLevel1()
        ' A Nothing result adds nothing and leaves the prefecture box empty.
        If (addressLevel1List Is Nothing) = False Then
            For Each levelData1 As AddressLevel1 In addressLevel1List
                ' 各レコードについて
                Dim levelItem1 As New ComboBoxItem(Of AddressLevel1)(levelData1.都道府県名, levelData1)
                ' リストボックスに追加
                cbo_階層別_都道府県.Items.Add(levelItem1)
            Next levelData1
        End If
        ' 無効を解除
        Me.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cbo_都道府県_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_階層別_都道府県.SelectedIndexChanged
        ' ロード中にコントロールを操作できてしまうため、一旦無効にする
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Changing the prefecture clears both lower levels; only the city level is refilled here,
        ' and the town level waits for a city selection.
        cbo_階層別_市区町村.Items.Clear()
        cbo_階層別_町域.Items.Clear()

        Dim item1 As ComboBoxItem(Of AddressLevel1) = cbo_階層別_都道府県.SelectedItem
        Dim levelAreaList As List(Of AddressLevel2)
        ' With nothing selected, both lower boxes simply stay empty.
        If (item1 Is Nothing) = False Then
            ' 選択された要素がある場合
            ' 選択された都道府県に対応する市区町村をデータベースから取得
            levelAreaList = DataMediator.GetObject().LoadAddressLevel2(item1.Data)
            If (levelAreaList Is Nothing) = False Then
                For Each levelData As AddressLevel2 In levelAreaList
                    ' 各レコードについて
                    Dim levelItem As New ComboBoxItem(Of AddressLevel2)(levelData.市区町村名, levelData)
                    ' リストボックスに追加
                    cbo_階層別_市区町村.Items.Add(levelItem)
                Next levelData
            End If
        End If

        ' 無効を解除
        Me.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cbo_市区町村_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_階層別_市区町村.SelectedIndexChanged
        ' ロード中にコントロールを操作できてしまうため、一旦無効にする
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        ' Only the town level depends on the city, so the prefecture and city boxes are left as
        ' they are.
        cbo_階層別_町域.Items.Clear()

        Dim item As ComboBoxItem(Of AddressLevel2) = cbo_階層別_市区町村.SelectedItem
        Dim addressLevel3List As List(Of AddressLevel3)
        ' The selected record, not its name, is passed to LoadAddressLevel3.
        If (item Is Nothing) = False Then
            ' 選択された要素がある場合
            ' 選択された市区町村に対応する町域をデータベースから取得
            addressLevel3List = DataMediator.GetObject().LoadAddressLevel3(item.Data)
            If (addressLevel3List Is Nothing) = False Then
                For Each addressItem As AddressLevel3 In addressLevel3List
                    ' 各レコードについて
                    Dim cityItem As New ComboBoxItem(Of AddressLevel3)(addressItem.町域名, addressItem)
                    ' リストボックスに追加
                    cbo_階層別_町域.Items.Add(cityItem)
                Next addressItem
            End If
        End If

        ' 無効を解除
        Me.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub


#End Region


#Region "共通ボタン"
    ''' <summary>呼び出し元に値を返します。</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' On the 階層別 tab the three Text values are joined with no separator. For example,
        ' prefecture "A", city "B" and an empty town give "AB".
        If (Me.tbc_Main.SelectedTab Is tab_階層別) Then
            ' 検索方法：階層別の場合
            m_selectedText = cbo_階層別_都道府県.Text & cbo_階層別_市区町村.Text & cbo_階層別_町域.Text
        ElseIf (Me.tbc_Main.SelectedTab Is tab_検索1) Then
            ' 検索方法：条件指定方式１の場合
            m_selectedText = Me.cbo_検索1_検索結果.Text
        Else ' tab_検索2の場合
            ' 検索方法：条件指定方式２の場合
            m_selectedText = Me.cbo_検索2_検索結果.Text
        End If
    End Sub


#End Region

#Region "タブ_検索１処理"
    Private Sub initializeTab_検索1()
        txt_検索1_検索文字列.Text = ""
        cbo_検索1_検索結果.Items.Clear()
        cbo_検索1_検索結果.Text = ""
    End Sub

    Private Sub btn_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_検索1_検索.Click
        Dim searchTargetList As List(Of String)

        ' Input that is empty or only spaces is ignored, and the trimmed text is what gets
        ' searched.
        If (txt_検索1_検索文字列.Text.Trim.Length > 0) Then
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor

            ' データベースから取得
            searchTargetList = DataMediator.GetObject().SearchAddressFromKeyword(txt_検索1_検索文字列.Text.Trim)
            ' A Nothing result means the search failed. The clearing is inside this check, so
            ' earlier results stay on screen in that case.
            If (searchTargetList Is Nothing) = False Then
                ' 検索に失敗している場合は NULLになっている
                cbo_検索1_検索結果.Items.Clear()
                cbo_検索1_検索結果.Text = ""
                For Each addressName As String In searchTargetList
                    cbo_検索1_検索結果.Items.Add(addressName)
                Next addressName

                ' Selecting the first hit puts its text into cbo_検索1_検索結果.Text, which btn_OK_Click
                ' reads. With zero hits, Text stays "".
                If (cbo_検索1_検索結果.Items.Count > 0) Then
                    ' アイテムがあるとき先頭に合わせる
                    cbo_検索1_検索結果.SelectedIndex = 0
                End If
            End If

            Me.Cursor = Cursors.Default
            Me.Enabled = True

        End If

    End Sub

    Private Sub txt_検索文字列_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_検索1_検索文字列.KeyDown
        ' Enter入力時に検索
        If (e.KeyCode = Keys.Enter) Then
            ' Passing Nothing for both arguments works because the click handler uses neither
            ' sender nor e.
            btn_検索_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

#Region "タブ_検索２処理"
    Private Sub initializeTab_検索2()
        txt_検索2_郵便番号.Text = ""
        cbo_検索2_検索結果.Items.Clear()
        cbo_検索2_検索結果.Text = ""
    End Sub


    Private Sub btn_検索2_検索_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_検索2_検索.Click
        Dim searchTargetList As List(Of String)

        If (txt_検索2_郵便番号.Text.Trim.Length > 0) Then
            ' Trimmed codes shorter than 4 characters are rejected. For example, "123" shows the
            ' message and returns focus, while "1234" is searched. The check exits before the form
            ' is disabled, so it stays usable.
            If (txt_検索2_郵便番号.Text.Trim.Length < 4) Then
                ExtMessageBox.Show(ResMessage.GetObject().GetMessage("住所_郵便番号短い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txt_検索2_郵便番号.Select()
                Exit Sub
            End If
            Me.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            searchTargetList = DataMediator.GetObject().SearchAddressFromCode(txt_検索2_郵便番号.Text.Trim)
            ' As with the keyword search, the old results are replaced only when the lookup
            ' returns a list.
            If (searchTargetList Is Nothing) = False Then
                cbo_検索2_検索結果.Items.Clear()
                cbo_検索2_検索結果.Text = ""
                For Each addressName As String In searchTargetList
                    cbo_検索2_検索結果.Items.Add(addressName)
                Next addressName

                ' The first hit is selected so OK returns it without further input.
                If (cbo_検索2_検索結果.Items.Count > 0) Then
                    cbo_検索2_検索結果.SelectedIndex = 0
                End If
            End If
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End If
    End Sub

    Private Sub txt_検索2_郵便番号_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_検索2_郵便番号.KeyDown
        ' Enter入力時に検索
        If (e.KeyCode = Keys.Enter) Then
            btn_検索2_検索_Click(Nothing, Nothing)
        End If
    End Sub


#End Region

    ''' <summary>
    ''' Entering a tab moves focus to its first input: the prefecture box here, and the search text
    ''' boxes on the other two tabs.
    ''' </summary>
    Private Sub tab_階層別_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_階層別.Enter
        cbo_階層別_都道府県.Select()
    End Sub

    Private Sub tab_検索1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_検索1.Enter
        txt_検索1_検索文字列.Select()
    End Sub

    Private Sub tab_検索2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tab_検索2.Enter
        txt_検索2_郵便番号.Select()
    End Sub

    Private Sub frm_住所_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' 住所クリア
        If (Me.m_selectedText.Trim.Length = 0) Then
            initializeTab_階層別()
            initializeTab_検索1()
            initializeTab_検索2()
        End If
    End Sub
End Class
