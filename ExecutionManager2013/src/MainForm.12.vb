' Event handlers for the main form's master sheets, the CF card reading tabs (柱状, 鋼管, 新タッチパネル),
' the site search tab (杭一覧, 現場一覧) and the sheet copy menus. State is shared through the m_CF柱状,
' m_CF鋼管, m_杭一覧 and m_現場検索 objects, which hold each tab's sort dialog, the loaded site (現場) and,
' for 鋼管, the error files from the last scan. The 鋼管 flow runs in order: 表示 scans the CF folder
' into the 読込 sheet, 追加/全追加/削除/全削除 move rows into the 保存 sheet, and DB保存 validates with
' saveCheck_CF鋼管 before saving as a new site or appending to the loaded one. Sort choices and the
' CF read folder are kept in UserSetting, so the next dialog or scan starts from them.
Imports System.IO.File
Imports System.Runtime.InteropServices
Imports GrapeCity.Win.ElTabelleSheet
Imports TELVOTOR.Printing
Imports EMDataTable
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Common.ElTabelle
Imports TELVOTOR.LanriVik.Control
Imports EMDataTable.Tables
Imports EMDataTable.Tables.HEAD
Imports EMDataTable.Tables.DATA

Partial Public Class MainForm

	Inherits C1.Win.C1Ribbon.C1RibbonForm
	
#Region "フィールド反映"
	''' <summary>担当者マスターの内容が変更されたときの処理</summary>
	Private Sub sht_担当者M_ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs) Handles sht_担当者M.ValueChanged
		' Changes made while m_nowLoading is set are ignored, so loading data into the sheet does
		' not mark rows or enable the buttons.
		If m_nowLoading Then Exit Sub
		' The "*" row header marks the edited row, and save and clear stay enabled until other
		' code resets them.
		sht_担当者M.RowHeaders(e.Position.Row).Caption = "*"
		btn_担当者M_保存.Enabled = True
		btn_担当者M_クリア.Enabled = True
	End Sub
	''' <summary>機種マスターの内容が変更されたときの処理</summary>
	Private Sub sht_機種M_ValueChanged(ByVal sender As Object, ByVal e As ValueChangedEventArgs) Handles sht_機種M.ValueChanged
		If m_nowLoading Then Exit Sub

		' Same marking rule as the 担当者 master: "*" on the changed row, then save and clear
		' enabled.
		sht_機種M.RowHeaders(e.Position.Row).Caption = "*"
		btn_機種M_保存.Enabled = True
		btn_機種M_クリア.Enabled = True
	End Sub
#End Region

#Region "タブ：カード読込_CF柱状"

	''' <summary>柱状カード用並べ替えボタンクリック時の処理</summary>
	Private Sub btn_CF柱状_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_並べ替え.Click
		' 並びの初期値として前回選択された状態を表示
		If m_CF柱状.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' 読込画面の並べ替え
			m_CF柱状.並替画面.Sort(sht_CF柱状_読込)
			' 保存画面の並べ替え
			m_CF柱状.並替画面.Sort(sht_CF柱状_保存)

			'次回之ガタメニ設定を記録　20110317
			Dim usrSetting As UserSetting = UserSetting.GetObject(True)
			' The three key names and ascending flags are copied from the dialog only after OK, so
			' a cancelled dialog leaves the stored sort order unchanged.
			usrSetting.並び_CF柱状1 = m_CF柱状.並替画面.cbo_キー1.Text
			usrSetting.並び_CF柱状2 = m_CF柱状.並替画面.cbo_キー2.Text
			usrSetting.並び_CF柱状3 = m_CF柱状.並替画面.cbo_キー3.Text
			usrSetting.昇降_CF柱状1 = m_CF柱状.並替画面.rdo_昇順1.Checked
			usrSetting.昇降_CF柱状2 = m_CF柱状.並替画面.rdo_昇順2.Checked
			usrSetting.昇降_CF柱状3 = m_CF柱状.並替画面.rdo_昇順3.Checked
		End If
	End Sub

#End Region

#Region "タブ：現場検索"

	''' <summary>現場検索タブ検索ボタンクリック時の処理</summary>
	''' <remarks>
	''' 現場検索結果を表示する
	''' </remarks>
	Private Sub btn_杭一覧_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場_検索.Click
		' 現場No.入力なしの場合、処理を抜ける
		If txt_杭一覧_現場No.Text.Trim.Length = Nothing Then Exit Sub

		'リソースマネージャは最初に
		Dim resource As ResMessage = ResMessage.GetObject
		' 保存ボタン活性で検索しようとしているとき
		If btn_杭一覧_保存.Enabled Then
			' 確認であると伝えておく
			If ExtMessageBox.Show(resource.GetMessage("杭一覧_初期化確認"),
								  Nothing,
								  MessageBoxButtons.YesNo,
								  MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.Yes Then
				' 只今検索しようとしているフィールドは検索せず
				Exit Sub
			End If
		End If

		' Comparing Length with Nothing compares it with 0, so an empty or whitespace-only 現場No
		' has already exited above, before the form is disabled.
		Dim mediator As DataMediator = DataMediator.GetObject

		' The whole form is disabled and the wait cursor shown while the database is read, and
		' both are restored below whatever the result.
		Me.Enabled = False
		Me.Cursor = Cursors.WaitCursor

		' The list can come back as Nothing, empty or with several sites; Nothing shows nothing at
		' all, empty shows the 未登録 message, and with several sites only the first is displayed.
		Dim myFieldList As List(Of Field) = mediator.LoadFields_現場No(txt_杭一覧_現場No.Text.Trim)
		If myFieldList Is Nothing = False Then
			If myFieldList.Count > 0 Then
				'表示内容
				Call loadAndRepresent_杭一覧(myFieldList(0))

			Else
				ExtMessageBox.Show(resource.GetMessage("杭一覧_未登録"),
								   Nothing,
								   MessageBoxButtons.OK,
								   MessageBoxIcon.Information)
			End If
		End If

		' The priority group is enabled even when no site was found, because this line runs on
		' every path after the lookup.
		GroupBox杭一覧_優先順位.Enabled = True
		Me.Cursor = Cursors.Default
		Me.Enabled = True

		'スクロールバーのバグ回避2018/09/21
		ElCommon.EscapeScrollbarBug(sht_杭一覧)

	End Sub

	''' <summary>現場Noのテキストボックスにキーが押されたときの処理</summary>
	Private Sub txt_杭一覧_現場No_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_杭一覧_現場No.KeyDown
		'↓キーのとき、次のコントロールに移動
		If e.KeyCode = Keys.Down Then
			' Down moves focus forward and Up moves it backward (True or False); Handled stops the
			' text box from also processing the arrow key.
			m_focusManager.ProcessTabKey(CType(sender, Control), True)
			e.Handled = True
			Exit Sub
		End If

		'↑キーの時、前のコントロールに移動
		If e.KeyCode = Keys.Up Then
			m_focusManager.ProcessTabKey(CType(sender, Control), False)
			e.Handled = True
		End If
	End Sub

#End Region

#Region "コンテキストメニュー：項目コピー"

	''' <summary>CFカード読込_読込先右クリックメニュー：項目コピー</summary>
	Private Sub mnu_CF柱状_読込先_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF柱状_読込先_コピー.Click
		' The wait cursor is set before the copy starts, because the sheet's block list and the
		' option dialog are read inside the Try below.
		Cursor = Cursors.WaitCursor
		' Any exception from the copy is shown in a message, and the cursor reset after the block
		' still runs.
		Try
    			' 複数選択されているブロック範囲を取得
    			Dim myRanges As Range() = sht_CF柱状_読込.GetBlocks()
    			' 行全体が選択されている場合
    			If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then

    				' オプションフォームを表示
    				If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
    					' A single whole-row selection asks about headers first; the second
    					' argument is the negation of the withHeader box, and nothing is copied if
    					' the dialog is cancelled.
    					SpreadEmulate.Copy(sht_CF柱状_読込, CopyOptionForm.chk_withHeader.Checked = False, False)
    				End If

    			Else
    				' Any other selection, including several blocks or a cell range, is copied
    				' with the second argument fixed at True, the same as with the header box
    				' unchecked.
    				SpreadEmulate.Copy(sht_CF柱状_読込, True, False)
    			End If
		Catch ex As Exception
    			ExtMessageBox.Show(ex.Message,
    							   Nothing,
    							   MessageBoxButtons.OK,
    							   MessageBoxIcon.Error)
		End Try
		Cursor = Cursors.Default
	End Sub
	''' <summary>CFカード読込_保存先右クリックメニュー：項目コピー</summary>
	Private Sub mnu_CF柱状_保存先_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF柱状_保存先_コピー.Click
		'コピー
		Cursor = Cursors.WaitCursor
		Try
    			' 複数選択されているブロック範囲を取得
    			Dim myRanges As Range() = sht_CF柱状_保存.GetBlocks()
    			' 行全体が選択されている場合
    			If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then

    				' オプションフォームを表示
    				If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
    					' Same rule as the 読込 sheet: a whole-row selection asks about headers, and
    					' any other selection copies with True.
    					SpreadEmulate.Copy(sht_CF柱状_保存, CopyOptionForm.chk_withHeader.Checked = False, False)
    				End If

    			Else
    				SpreadEmulate.Copy(sht_CF柱状_保存, True, False)
    			End If
		Catch ex As Exception
    			ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
		' The Catch swallows the exception after the message, so the cursor is restored on both
		' success and error.
		Cursor = Cursors.Default
	End Sub
	''' <summary>CFカード読込_読込先右クリックメニュー：項目コピー</summary>
	Private Sub mnu_CF鋼管_読込先_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF鋼管_読込先_コピー.Click
		Cursor = Cursors.WaitCursor
		Try
    			' 複数選択されているブロック範囲を取得
    			Dim myRanges As Range() = sht_CF鋼管_読込.GetBlocks()
    			' 行全体が選択されている場合
    			If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then

    				' オプションフォームを表示
    				If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
    					' The 鋼管 読込 sheet follows the same whole-row versus other-selection rule
    					' as the 柱状 sheets.
    					SpreadEmulate.Copy(sht_CF鋼管_読込, CopyOptionForm.chk_withHeader.Checked = False, False)
    				End If

    			Else
    				SpreadEmulate.Copy(sht_CF鋼管_読込, True, False)
    			End If
		Catch ex As Exception
    			ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
		Cursor = Cursors.Default
	End Sub
	''' <summary>CFカード読込_保存先右クリックメニュー：項目コピー</summary>
	Private Sub mnu_CF鋼管_保存先_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CF鋼管_保存先_コピー.Click
		'コピー
		Cursor = Cursors.WaitCursor
		Try
    			' 複数選択されているブロック範囲を取得
    			Dim myRanges As Range() = sht_CF鋼管_保存.GetBlocks()
    			' 行全体が選択されている場合
    			If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then

    				' オプションフォームを表示
    				If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
    					' The 鋼管 保存 sheet uses the same copy rule; a cancelled option dialog
    					' copies nothing.
    					SpreadEmulate.Copy(sht_CF鋼管_保存, CopyOptionForm.chk_withHeader.Checked = False, False)
    				End If

    			Else
    				SpreadEmulate.Copy(sht_CF鋼管_保存, True, False)
    			End If
		Catch ex As Exception
    			ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
		Cursor = Cursors.Default
	End Sub

#End Region

	''' <summary>杭一覧ラジオボタン変更処理</summary>
	Private Sub rdo_杭一覧_編集済み優先_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo_杭一覧_編集済み優先.CheckedChanged
		' CheckedChanged fires when this button is checked and also when it is unchecked, so the
		' list is redrawn for either priority, and column enabling is refreshed afterwards.
		changeRep_杭一覧(rdo_杭一覧_編集済み優先.Checked)
		'表示内容
		SheetColEnabled()
	End Sub

#Region "タブ：CFカード読込(DB反映)_CF鋼管"

	''' <summary>CFカードをスキャンして表示ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_表示.Click
		Dim resource As ResMessage = ResMessage.GetObject
		Dim usrSetting As UserSetting = UserSetting.GetObject(True)

		' scanAndRep_CF reads the folder into both sheets and returns the error file list; Nothing
		' means no data was obtained, while an empty list means a clean read.
		m_CF鋼管.エラーファイル = scanAndRep_CF(sht_CF鋼管_読込, sht_CF鋼管_保存, usrSetting.CF読込先)
		'取得データなしのとき、次のフォルダを仮指定
		If m_CF鋼管.エラーファイル Is Nothing Then

			' When nothing was read, a log folder is searched for to suggest as the new source.
			Dim rooPath As String = CFCard.FindLogFolder

			' A found folder is used only if it differs from the current one; that stops the same
			' empty folder from being rescanned again and again.
			If rooPath IsNot Nothing AndAlso rooPath <> usrSetting.CF読込先 Then
				usrSetting.CF読込先 = rooPath
				' 読込先 opens the folder dialog and calls 表示 again on OK, so this cycle repeats
				' until data is read or the user cancels the dialog.
				btn_CF鋼管_読込先_Click(sender, e)
				Exit Sub
			Else
				ExtMessageBox.Show(resource.GetMessage("鋼管_パスなし"),
					   Nothing,
					   MessageBoxButtons.OK,
					   MessageBoxIcon.Error)

				' With no other folder available, the error is shown and the user is sent straight
				' to folder selection.
				btn_CF鋼管_読込先_Click(Nothing, Nothing)
				Exit Sub
			End If
		End If
		'エラーがある時の処理
		If m_CF鋼管.エラーファイル.Count > 0 Then
			' Reached only when the list is not Nothing; any error files open the error list
			' dialog, which reads m_CF鋼管.エラーファイル.
			ExtMessageBox.Show(resource.GetMessage("鋼管_エラー有り"),
			 	  Nothing,
			 	  MessageBoxButtons.OK,
			 	  MessageBoxIcon.Error)

			btn_CF鋼管_エラー一覧_Click(Nothing, Nothing)
		End If
	End Sub

	''' <summary>CF新タッチパネルカード等読込の項目のチェック処理</summary>
	''' <returns>保存可:TRUE / 保存不可:FALSE</returns>
	Private Function saveCheck_CF新タッチパネルデータ() As Boolean

		Dim resource As ResMessage = ResMessage.GetObject

		' The checks run in order and stop at the first failure: 現場No present, at least one row to
		' save, then no duplicate for a new site; focus returns to the 現場No box on the first and
		' third failures.
		If txt_新タッチパネル_現場No.Text.Trim.Length = Nothing Then
			ExtMessageBox.Show(resource.GetMessage("柱状_現場Noなし"),
								Nothing,
								MessageBoxButtons.OK,
								MessageBoxIcon.Error)
			txt_新タッチパネル_現場No.Select()
			Return False
		End If

		' MaxRows = Nothing is a test for zero rows, so an empty 保存 sheet cannot be saved.
		If sht_新タッチパネル_保存.MaxRows = Nothing Then
			ExtMessageBox.Show(resource.GetMessage("柱状_保存データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
			'ダメ処理中断
			Return False
		End If

		' The duplicate check runs only for a new site (現場 is Nothing); when a site was loaded by
		' search, reusing its number is allowed because the save appends.
		If m_新タッチパネル柱状.現場 Is Nothing AndAlso Not txt_新タッチパネル_現場No.Text.Trim.Length = Nothing Then
			Dim existingFields As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_新タッチパネル_現場No.Text.Trim)
			If Not existingFields Is Nothing Then
				' Any existing site with the same number blocks the save, whatever the count.
				If existingFields.Count > 0 Then
					ExtMessageBox.Show(resource.GetMessage("柱状_同一現場No"),
								Nothing,
								MessageBoxButtons.OK,
								MessageBoxIcon.Information)
					txt_新タッチパネル_現場No.Select()
					Return False
				End If
			End If
		End If

		Return True

	End Function


	''' <summary>CF鋼管カード等読込の項目のチェック処理</summary>
	''' <returns>保存可:TRUE / 保存不可:FALSE</returns>
	''' <remarks>"現場No"は必須入力/"現場No.既登録"の場合は同一現場Noが無いかをチェックする</remarks>
	Private Function saveCheck_CF鋼管() As Boolean

		Dim resource As ResMessage = ResMessage.GetObject

		' Same three ordered checks as the 新タッチパネル version, with 鋼管 messages and controls.
		If txt_CF鋼管_現場No.Text.Trim.Length = Nothing Then
			ExtMessageBox.Show(resource.GetMessage("鋼管_現場Noなし"),
								Nothing,
								MessageBoxButtons.OK,
								MessageBoxIcon.Error)
			txt_CF鋼管_現場No.Select()
			Return False
		End If

		If sht_CF鋼管_保存.MaxRows = Nothing Then
			ExtMessageBox.Show(resource.GetMessage("鋼管_保存データなし"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
			'ダメ処理中断
			Return False
		End If

		' Only new sites are checked for duplicates; a site loaded with 検索 keeps its own number.
		If m_CF鋼管.現場 Is Nothing AndAlso Not txt_CF鋼管_現場No.Text.Trim.Length = Nothing Then
			Dim existingFields As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_CF鋼管_現場No.Text.Trim)
			If Not existingFields Is Nothing Then
				If existingFields.Count > 0 Then
					ExtMessageBox.Show(resource.GetMessage("鋼管_同一現場No"),
								Nothing,
								MessageBoxButtons.OK,
								MessageBoxIcon.Information)
					txt_CF鋼管_現場No.Select()

					Return False
				End If
			End If
		End If

		Return True

	End Function


	''' <summary>CF鋼管カード読込_DB保存ボタンクリック時の処理</summary>
	''' <remarks>入力されたデータをDBに保存して、保存先シートをクリアする</remarks>
	Private Sub btn_CF鋼管_DB保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_DB保存.Click

		' Validation comes before any confirmation, so the user is asked only when the data could
		' actually be saved.
		If saveCheck_CF鋼管() = False Then Exit Sub

		Dim resource As ResMessage = ResMessage.GetObject
		' m_CF鋼管.現場 picks the path: Nothing saves a new site from the header fields, otherwise the
		' rows are appended to the loaded site.
		If m_CF鋼管.現場 Is Nothing Then
			'新規追加

			If ExtMessageBox.Show(resource.GetMessage("鋼管_保存確認_新規"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
				' 中断
				Exit Sub
			End If
			' Button2 (No) is the default in the confirmation, so Enter declines; the tab is reset
			' only when the save function returns True, so on failure the rows stay for another
			' try.
			If save_鋼管_新規(cbo_CF鋼管_担当者名, cbo_CF鋼管_機種名, txt_CF鋼管_現場No, txt_CF鋼管_現場名, txt_CF鋼管_住所,
								 txt_CF鋼管_施工開始日, txt_CF鋼管_施工終了日, txt_CF鋼管_セメント比重.Value, txt_CF鋼管_配合比.Value,
								 nud_CF鋼管_羽根枚数.Value, txt_CF鋼管_備考, sht_CF鋼管_保存, True) Then
				'保存シートをクリア
				initializeTab_CFカード読込鋼管()

			End If
		Else
			If ExtMessageBox.Show(resource.GetMessage("鋼管_保存確認_追記"), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
				' 中断
				Exit Sub
			End If
			' Appending needs only the loaded site and the 保存 sheet; the header fields are not
			' passed.
			If save_鋼管_追記(m_CF鋼管.現場, sht_CF鋼管_保存, True) Then
				'保存シートをクリア
				initializeTab_CFカード読込鋼管()

			End If
		End If
	End Sub

	''' <summary>読込先フォルダ選択ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_読込先_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_読込先.Click

		' トップパスの設定へ
		Dim selectSource As New CFSelectSourceForm
		' Only OK triggers a rescan; the handler is called with Nothing arguments, which 表示 does
		' not use.
		If selectSource.ShowDialog() = Windows.Forms.DialogResult.OK Then
			btn_CF鋼管_表示_Click(Nothing, Nothing)
		End If
	End Sub

	''' <summary>カード情報ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_カード情報_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_カード情報.Click

		Dim usrSetting As UserSetting = UserSetting.GetObject(True)

		' The card information dialog is opened on the folder saved in UserSetting, the one that
		' 表示 scans.
		Dim cardInfo As New CFCardInfoForm(usrSetting.CF読込先)
		cardInfo.ShowDialog()
	End Sub

	''' <summary>エラー一覧ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_エラー一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_エラー一覧.Click

		' The dialog shows the error files kept from the most recent 表示 scan.
		Dim cfError As New CFErrorsListForm(m_CF鋼管.エラーファイル)
		cfError.ShowDialog()
	End Sub


	''' <summary>CFカード読込_鋼管用並べ替えボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_並べ替え.Click
		' 並びの初期値として前回選択された状態を表示
		If m_CF鋼管.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' 読込画面の並べ替え
			m_CF鋼管.並替画面.Sort(sht_CF鋼管_読込)
			' 保存画面の並べ替え
			m_CF鋼管.並替画面.Sort(sht_CF鋼管_保存)

			'次回之ガタメニ設定を記録　20110317
			Dim usrSetting As UserSetting = UserSetting.GetObject(True)
			usrSetting.並び_CF鋼管1 = m_CF鋼管.並替画面.cbo_キー1.Text
			usrSetting.並び_CF鋼管2 = m_CF鋼管.並替画面.cbo_キー2.Text
			usrSetting.並び_CF鋼管3 = m_CF鋼管.並替画面.cbo_キー3.Text
			usrSetting.昇降_CF鋼管1 = m_CF鋼管.並替画面.rdo_昇順1.Checked
			usrSetting.昇降_CF鋼管2 = m_CF鋼管.並替画面.rdo_昇順2.Checked
			usrSetting.昇降_CF鋼管3 = m_CF鋼管.並替画面.rdo_昇順3.Checked
		End If
	End Sub

	''' <summary>検索実行時処理</summary>
	''' <remarks>
	''' 現在のデータは破棄してよいか確認
	''' </remarks>
	Private Sub btn_CF鋼管_検索_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_検索.Click
		' 現場No.入力なしの場合、処理を抜ける
		If txt_CF鋼管_現場No.Text.Trim.Length = Nothing Then Exit Sub

		Dim resource As ResMessage = ResMessage.GetObject
		Dim mediator As DataMediator = DataMediator.GetObject

		Me.Enabled = False
		Me.Cursor = Cursors.WaitCursor
		' Same lookup as the 杭一覧 search: a Nothing list is ignored, an empty list gives a message,
		' and only the first site found is represented.
		Dim myFieldList As List(Of Field) = mediator.LoadFields_現場No(txt_CF鋼管_現場No.Text.Trim)
		If myFieldList Is Nothing = False Then
			If myFieldList.Count > 0 Then
				'表示内容
				Call represent_CF鋼管(myFieldList(0))

			Else
				ExtMessageBox.Show(resource.GetMessage("柱状_未登録"),
								   Nothing,
								   MessageBoxButtons.OK,
								   MessageBoxIcon.Information)
			End If
		End If

		' Unlike the 杭一覧 search, there is no unsaved-changes confirmation before the result is
		' displayed.
		Me.Cursor = Cursors.Default
		Me.Enabled = True
	End Sub

	''' <summary>現場Noのテキストボックスにキーが押されたときの処理</summary>
	Private Sub txt_CF鋼管_現場No_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_CF鋼管_現場No.KeyDown
		'↓キーのとき、次のコントロールに移動
		If e.KeyCode = Keys.Down Then
			m_focusManager.ProcessTabKey(CType(sender, Control), True)
			e.Handled = True
			Exit Sub
		End If

		'↑キーの時、前のコントロールに移動
		If e.KeyCode = Keys.Up Then
			' Up and Down exit after moving focus, so only Enter reaches the search below.
			m_focusManager.ProcessTabKey(CType(sender, Control), False)
			e.Handled = True
			Exit Sub
		End If
		'エンター押下で検索
		If e.KeyCode = Keys.Enter Then
			' Enter runs the same search as the 検索 button.
			btn_CF鋼管_検索_Click(Nothing, Nothing)
		End If
	End Sub

	''' <summary>CFカード読込_鋼管住所ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_住所_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_住所.Click
		Cursor = Cursors.WaitCursor

		' The address form's top-left corner is placed at the button's top-right corner; the point
		' is in panel coordinates and is converted to screen coordinates.
		Dim myLocation As New Drawing.Point(btn_CF鋼管_住所.Right, btn_CF鋼管_住所.Top)
		myLocation = pnl_CF鋼管.PointToScreen(myLocation)
		' Manual start position is needed for the Left and Top values to take effect when the
		' dialog is shown.
		AddressForm.StartPosition = FormStartPosition.Manual
		AddressForm.Left = myLocation.X
		AddressForm.Top = myLocation.Y

		If AddressForm.ShowDialog = Windows.Forms.DialogResult.OK Then
			' The address text is taken only on OK; a cancel leaves the 住所 box as it was.
			txt_CF鋼管_住所.Text = AddressForm.SelectedText
		End If

		Cursor = Cursors.Default
	End Sub

	''' <summary>CFカード読込_鋼管追加ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_追加.Click
		' Selected 読込 rows go to the 保存 sheet; DB保存 is enabled only while the 保存 sheet has at
		' least one row, for example disabled again after 全削除 leaves MaxRows at 0.
		add_保存シート(sht_CF鋼管_読込, sht_CF鋼管_保存, False)

		' 保存可能かチェック
		btn_CF鋼管_DB保存.Enabled = sht_CF鋼管_保存.MaxRows > 0
	End Sub

	''' <summary>CFカード読込_鋼管全追加ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_全追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_全追加.Click
		addAll_保存シート(sht_CF鋼管_読込, sht_CF鋼管_保存, False)

		' 保存可能かチェック
		btn_CF鋼管_DB保存.Enabled = sht_CF鋼管_保存.MaxRows > 0
	End Sub

	''' <summary>CFカード読込_鋼管削除ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_削除.Click
		del_保存シート(sht_CF鋼管_読込, sht_CF鋼管_保存, False)

		' 保存可能かチェック
		btn_CF鋼管_DB保存.Enabled = sht_CF鋼管_保存.MaxRows > 0
	End Sub

	''' <summary>CFカード読込_鋼管全削除ボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_全削除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_全削除.Click
		delAll_保存シート(sht_CF鋼管_読込, sht_CF鋼管_保存, False)

		' 保存可能かチェック
		btn_CF鋼管_DB保存.Enabled = sht_CF鋼管_保存.MaxRows > 0
	End Sub

#End Region

#Region "タブCFカード読込：入力補完"

	''' <summary>柱状入力補完用データ取得</summary>
	Private Sub dtbc_柱状_CFカード読込_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtbc_柱状_CFカード読込.Enter

		' Entering the tab reloads the completion words into each of the three boxes; each list is
		' cleared first so repeated entries do not duplicate words.
		Dim autoComp As AutoComplite = AutoComplite.GetObject

		'補完設定
		With txt_CF柱状_現場名.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With
		'補完設定
		With txt_CF柱状_住所.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With
		'補完設定
		With txt_CF柱状_備考.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With

		' While 現場No is editable, each entry into the tab overwrites it with the next number from
		' DataMediator, replacing any typed value.
		If txt_CF柱状_現場No.Enabled Then
			Dim mediator As DataMediator = DataMediator.GetObject
			txt_CF柱状_現場No.Text = mediator.GetNextFieldNo
		End If

	End Sub

	''' <summary>鋼管入力補完用データ取得</summary>
	Private Sub dtbc_鋼管_CFカード読込_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtbc_鋼管_CFカード読込.Enter

		Dim autoComp As AutoComplite = AutoComplite.GetObject


		'補完設定
		With txt_CF鋼管_現場名.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With
		'補完設定
		With txt_CF鋼管_住所.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With
		'補完設定
		With txt_CF鋼管_備考.AutoCompleteCustomSource
			.Clear()

			For Each str As String In autoComp.Words
				.Add(str)
			Next

		End With


		' Same rule for 鋼管: an editable 現場No is reset to the next free number every time the tab
		' is entered.
		If txt_CF鋼管_現場No.Enabled Then
			Dim mediator As DataMediator = DataMediator.GetObject
			txt_CF鋼管_現場No.Text = mediator.GetNextFieldNo
		End If
	End Sub
#End Region

	''' <summary>現場検索住所(杭一覧)のボタンクリック時</summary>
	Private Sub btn_杭一覧_住所_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_住所.Click

		Cursor = Cursors.WaitCursor

		' Same positioning as the 鋼管 address button, here relative to the 杭一覧 panel.
		Dim myLocation As New Drawing.Point(btn_杭一覧_住所.Right, btn_杭一覧_住所.Top)
		myLocation = pnl_杭一覧.PointToScreen(myLocation)
		AddressForm.StartPosition = FormStartPosition.Manual
		AddressForm.Left = myLocation.X
		AddressForm.Top = myLocation.Y

		If AddressForm.ShowDialog = Windows.Forms.DialogResult.OK Then
			txt_杭一覧_住所.Text = AddressForm.SelectedText
		End If

		Cursor = Cursors.Default
	End Sub

	''' <summary>現場検索_並び変えボタンクリック処理</summary>
	Private Sub btn_現場検索_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場検索_並べ替え.Click
		' 並びの初期値として前回選択された状態を表示
		If m_現場検索.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' 並び替え
			m_現場検索.並替画面.Sort(sht_現場一覧)

			'次回之ガタメニ設定を記録　20110331
			Dim usrSetting As UserSetting = UserSetting.GetObject(True)
			' The site list keeps its own three keys and directions in UserSetting, separate from
			' the 杭一覧 sort.
			usrSetting.並び_現場検索1 = m_現場検索.並替画面.cbo_キー1.Text
			usrSetting.並び_現場検索2 = m_現場検索.並替画面.cbo_キー2.Text
			usrSetting.並び_現場検索3 = m_現場検索.並替画面.cbo_キー3.Text
			usrSetting.昇降_現場検索1 = m_現場検索.並替画面.rdo_昇順1.Checked
			usrSetting.昇降_現場検索2 = m_現場検索.並替画面.rdo_昇順2.Checked
			usrSetting.昇降_現場検索3 = m_現場検索.並替画面.rdo_昇順3.Checked
		End If
	End Sub

	''' <summary>杭一覧入力での変更を検出し、保存ボタンをENABLEDにする処理</summary>
	Private Sub txt_杭一覧_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_杭一覧_施工開始日.TextChanged,
																									txt_杭一覧_施工終了日.TextChanged,
																									txt_杭一覧_現場名.TextChanged,
																									txt_杭一覧_現場No.TextChanged,
																									txt_杭一覧_住所.TextChanged,
																									nud_杭一覧_羽根枚数.ValueChanged,
																									txt_杭一覧_配合比.TextChanged,
																									txt_杭一覧_セメント比重.TextChanged,
																									txt_杭一覧_備考.TextChanged,
																									cbo_杭一覧_機種名.SelectedIndexChanged,
																									cbo_杭一覧_担当者名.SelectedIndexChanged
		'検索済みのときのみENABLEDにする
		If m_杭一覧.現場 Is Nothing = False Then
			' Edits enable save and undo only after a site has been loaded by search; typing
			' before a search changes nothing, including text typed into 現場No itself.
			btn_杭一覧_保存.Enabled = True
			btn_杭一覧_元に戻す.Enabled = True
		End If
	End Sub

	''' <summary>杭一覧並べ替えボタンがクリックされたときの処理</summary>
	Private Sub btn_杭一覧_並べ替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_杭一覧_並べ替え.Click, btn_杭一覧_並べ替え2.Click
		' 並びの初期値として前回選択された状態を表示
		If m_杭一覧.並替画面.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' 並び替え
			m_杭一覧.並替画面.Sort(sht_杭一覧)

			'次回之ガタメニ設定を記録　20110331
			Dim usrSetting As UserSetting = UserSetting.GetObject(True)
			' Both 並べ替え buttons share this handler and the single 杭一覧 sort dialog and settings.
			usrSetting.並び_杭一覧1 = m_杭一覧.並替画面.cbo_キー1.Text
			usrSetting.並び_杭一覧2 = m_杭一覧.並替画面.cbo_キー2.Text
			usrSetting.並び_杭一覧3 = m_杭一覧.並替画面.cbo_キー3.Text
			usrSetting.昇降_杭一覧1 = m_杭一覧.並替画面.rdo_昇順1.Checked
			usrSetting.昇降_杭一覧2 = m_杭一覧.並替画面.rdo_昇順2.Checked
			usrSetting.昇降_杭一覧3 = m_杭一覧.並替画面.rdo_昇順3.Checked
		End If
	End Sub

	''' <summary>クリアボタンクリック時の処理</summary>
	Private Sub btn_CF鋼管_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_クリア.Click
		' Confirmation is asked only when either sheet has rows; with both empty the tab is reset
		' without a prompt.
		If sht_CF鋼管_読込.MaxRows > 0 Or sht_CF鋼管_保存.MaxRows > 0 Then
			Dim resources As ResMessage = ResMessage.GetObject
			'確認する
			If ExtMessageBox.Show(resources.GetMessage("鋼管_クリア確認"),
								  Nothing,
								  MessageBoxButtons.YesNo,
								  MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
				Exit Sub
			End If
		End If

		'クリア処理'
		'シートをクリアする
		initializeTab_CFカード読込鋼管()
		'設定を記録、読みなおし
		Dim usrSetting As UserSetting = UserSetting.GetObject(True)
		' Calling the tab's Enter handler directly reloads the completion words and a fresh 現場No
		' after the reset.
		dtbc_鋼管_CFカード読込_Enter(Nothing, Nothing)
	End Sub

	''' <summary>クリアボタンクリック時の処理</summary>
	Private Sub btn_CF柱状_クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_クリア.Click
		' Same rule for 柱状: prompt only when the 読込 or 保存 sheet has data, then reset and reload.
		If sht_CF柱状_読込.MaxRows > 0 Or sht_CF柱状_保存.MaxRows > 0 Then
			Dim resources As ResMessage = ResMessage.GetObject
			'確認する
			If ExtMessageBox.Show(resources.GetMessage("柱状_クリア確認"),
								  Nothing,
								  MessageBoxButtons.YesNo,
								  MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
				Exit Sub
			End If
		End If
		'クリア処理'
		'シートをクリアする
		initializeTab_CFカード読込柱状()
		'設定を記録、読みなおし
		Dim usrSetting As UserSetting = UserSetting.GetObject(True)
		dtbc_柱状_CFカード読込_Enter(Nothing, Nothing)
	End Sub

	''' <summary>
	''' フォーマットボタンクリック
	''' </summary>
	Private Sub btn_CF柱状_フォーマット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF柱状_フォーマット.Click, btn_新タッチパネル_フォーマット.Click
		' This handler serves both the 柱状 and 新タッチパネル format buttons; the format dialog is opened
		' on the CF folder stored in UserSetting.
		Dim usrSetting As UserSetting = UserSetting.GetObject(True)

		Dim drvFormat As New DriveFormatForm(usrSetting.CF読込先)
		drvFormat.ShowDialog()
	End Sub

	''' <summary>
	''' フォーマットボタンクリック
	''' </summary>
	Private Sub btn_CF鋼管_フォーマット_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CF鋼管_フォーマット.Click
		Dim usrSetting As UserSetting = UserSetting.GetObject(True)

		' The 鋼管 format button opens the same dialog on the same stored folder.
		Dim drvFormat As New DriveFormatForm(usrSetting.CF読込先)
		drvFormat.ShowDialog()
	End Sub

	''' <summary>
	''' 現場一覧右クリックメニュー：項目コピー
	''' </summary>
	Private Sub mnu_現場検索_コピー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_現場検索_コピー.Click
		'コピー
		Cursor = Cursors.WaitCursor
		Try
    			' 複数選択されているブロック範囲を取得
    			Dim myRanges As Range() = sht_現場一覧.GetBlocks()
    			' 行全体が選択されている場合
    			If myRanges.Length = 1 AndAlso myRanges(0).RangeStyle = RangeStyle.RowStyle Then

    				' オプションフォームを表示
    				If CopyOptionForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
    					' The site list follows the same copy rule: whole-row selection asks about
    					' headers, and other selections copy with True.
    					SpreadEmulate.Copy(sht_現場一覧, CopyOptionForm.chk_withHeader.Checked = False, False)
    				End If

    			Else
    				SpreadEmulate.Copy(sht_現場一覧, True, False)
    			End If
		Catch ex As Exception
    			ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
		' The cursor is restored after the Catch, so it is reset whether or not the copy failed.
		Cursor = Cursors.Default
	End Sub

End Class
