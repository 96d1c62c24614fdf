' Dialog that merges one pile into another. The user enters a building number and pile number for
' the pile to keep and for the pile to absorb. SaveCheck validates both pairs against the Revision
' 100 records in m_杭. SaveData then appends time-shifted copies of the absorbed pile's execution
' results to the kept pile's results and stores everything through DataMediator. The combine
' button runs these two steps in that order and closes the dialog with OK only when both succeed.
Option Strict On
Option Explicit On

Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

Public Class CombinePileForm

    Private m_現場 As Field
    ''' <summary>
    ''' Pile list supplied by the caller; every lookup in SaveCheck and SaveData searches it by
    ''' trimmed building and pile number.
    ''' </summary>
    Private m_杭 As List(Of Pile)

    Public Sub New(ByVal p_現場 As Field, ByVal p_杭 As List(Of Pile))

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_現場 = p_現場
        m_杭 = p_杭
        ' All four inputs start empty, so SaveCheck rejects a save until the user has typed both
        ' pairs.
        txt_号棟1.Text = ""
        txt_杭番1.Text = ""
        txt_号棟2.Text = ""
        txt_杭番2.Text = ""
    End Sub

    Private Sub frm_combinePile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txt_号棟1.Select()
    End Sub

    ''' <summary>
    ''' Returns False at the first failed rule and focuses the offending box: empty fields first,
    ''' then existence of each pair, then the two pairs being identical.
    ''' </summary>
    Private Function SaveCheck() As Boolean

        Dim mgr As ResMessage = ResMessage.GetObject()

        If txt_号棟1.Text.Trim.Length = 0 Then
            '号棟１
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_号棟入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟1.Select()
            Return False

        ElseIf txt_杭番1.Text.Trim.Length = 0 Then
            '杭番１
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_杭番入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_杭番1.Select()
            Return False

        ElseIf txt_号棟2.Text.Trim.Length = 0 Then
            '号棟２
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_号棟入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟2.Select()
            Return False

        ElseIf txt_杭番2.Text.Trim.Length = 0 Then
            '杭番２
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_杭番入れろ"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_杭番2.Select()
            Return False
        End If


        Dim idxFound As Boolean = False
        ' Matches on trimmed building and pile numbers in the Revision 100 record.
        For idx As Integer = 0 To m_杭.Count - 1
            Application.DoEvents()
            If (m_杭(idx).Revision = 100 AndAlso txt_号棟1.Text.Trim = m_杭(idx).号棟.Trim AndAlso txt_杭番1.Text.Trim = m_杭(idx).杭番.Trim) Then
                idxFound = True
                Exit For
            End If
        Next idx

        If Not idxFound Then
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_号棟杭番存在しない"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟1.Select()
            Return False
        End If

        idxFound = False
        For idx As Integer = 0 To m_杭.Count - 1
            Application.DoEvents()
            If (m_杭(idx).Revision = 100 AndAlso txt_号棟2.Text.Trim = m_杭(idx).号棟.Trim AndAlso txt_杭番2.Text.Trim = m_杭(idx).杭番.Trim) Then
                idxFound = True
                Exit For
            End If
        Next idx

        If Not idxFound Then
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_号棟杭番存在しない"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟2.Select()
            Return False
        End If

        '号棟・杭番比較
        If txt_号棟1.Text.Trim = txt_号棟2.Text.Trim AndAlso _
           txt_杭番1.Text.Trim = txt_杭番2.Text.Trim Then
            ' Identical pairs would merge a pile into itself, so they are rejected even though
            ' both exist.
            ExtMessageBox.Show(mgr.GetMessage("杭一覧_行追加_重複"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            txt_号棟2.Select()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' 保存処理
    ''' </summary>
    Private Function SaveData() As Boolean

        Dim mgr As ResMessage = ResMessage.GetObject()
        Dim dm As DataMediator = DataMediator.GetObject()

        Dim se As New StoreDataEntry
        se.Field = m_現場

        ' === 残す杭を決定する ===
        Dim remainingPile As Pile = Nothing
        ' The first Revision 100 match for the first pair becomes the kept pile; SaveCheck has
        ' already guaranteed one exists.
        For idx As Integer = 0 To m_杭.Count - 1
            Application.DoEvents()
            If (m_杭(idx).Revision = 100 AndAlso _
                m_杭(idx).号棟.Trim = txt_号棟1.Text.Trim AndAlso _
                m_杭(idx).杭番.Trim = txt_杭番1.Text.Trim) Then
                remainingPile = m_杭(idx)
                Exit For
            End If
        Next idx

        Dim removedPile1 As Pile = Nothing
        Dim removedPile2 As Pile = Nothing

        ' === 削除される杭を決定する ===
        For idx As Integer = 0 To m_杭.Count - 1
            Application.DoEvents()
            ' Every revision of the second pair is matched. Revision 100 goes to removedPile2 and
            ' any other revision to removedPile1, with the last match winning. removedPile1 stays
            ' Nothing if only the Revision 100 record exists.
            If (m_杭(idx).号棟.Trim = txt_号棟2.Text.Trim AndAlso _
                m_杭(idx).杭番.Trim = txt_杭番2.Text.Trim) Then
                If (m_杭(idx).Revision = 100) Then
                    removedPile2 = m_杭(idx)
                Else
                    removedPile1 = m_杭(idx)
                End If
            End If
        Next idx

        ' Both removed piles are queued in OldPiles, including a Nothing entry when no other
        ' revision was found.
        se.OldPiles.Add(removedPile1)
        se.OldPiles.Add(removedPile2)

        ' ====================

        Dim results As List(Of ExecutionResult) = dm.LoadExecutionResults(remainingPile)

        Dim per As New PileAndResults
        per.Pile = remainingPile
        per.ExecutionResults = results

        ' per.ExecutionResults refers to the same list as results, so the copies appended in the
        ' loop below are part of what gets stored.
        se.PilesAndResults.Add(per)

        remainingPile.ユーザー編集 = 1

        ' ===================================================================================================
        ' 削除される杭のデータを移送
        Dim removedResults As List(Of ExecutionResult) = dm.LoadExecutionResults(removedPile2)

        ' Both lists must be non-empty before results(0) and removedResults(0) are indexed below.
        If results.Count = 0 OrElse removedResults.Count = 0 Then
            ExtMessageBox.Show(mgr.GetMessage("柱状_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End If

        ' 再構成
        Dim removedFirstData As ExecutionResult = results(0)
        ' Despite the names, these first and last records come from the kept pile's results;
        ' removedFirstFirstData is the absorbed pile's first record.
        Dim removedFirstDate As DateTime = Nothing
        Dim removedLastData As ExecutionResult = results(results.Count - 1)
        Dim removedLastDate As DateTime = Nothing

        Dim removedFirstFirstData As ExecutionResult = removedResults(0)
        Dim removedFirstFirstDate As DateTime = Nothing

        ' A string that fails to parse leaves DateTime.MinValue in the target, which then feeds
        ' the offset arithmetic.
        DateTime.TryParse(removedFirstData.日付 & " " & removedFirstData.時間, removedFirstDate)
        DateTime.TryParse(removedLastData.日付 & " " & removedLastData.時間, removedLastDate)
        DateTime.TryParse(removedFirstFirstData.日付 & " " & removedFirstFirstData.時間, removedFirstFirstDate)

        Dim removedCanDateTime As DateTime = Nothing

        For idx As Integer = 0 To removedResults.Count - 1
            Application.DoEvents()
            ' ********************************************************************************************
            ' ２本目の開始からの経過時間を１本目の最終時刻に足す
            ' ********************************************************************************************
            DateTime.TryParse(removedResults(idx).日付 & " " & removedResults(idx).時間, removedCanDateTime)

            ' Worked example: the kept pile's last record is at 10:05:00 and the absorbed pile
            ' starts at 09:00:00. An absorbed record at 09:00:30 has an offset of 30 s and becomes
            ' 10:05:30.
            Dim diffTimeSpan As System.TimeSpan = removedCanDateTime - removedFirstFirstDate

            removedCanDateTime = removedLastDate + diffTimeSpan

            ' ********************************************************************************************
            ' 履歴のコピーを作成
            ' ********************************************************************************************
            Dim work As ExecutionResult = CType(removedResults(idx).Clone, ExecutionResult)
            work.杭 = remainingPile
            work.杭ID = remainingPile.杭ID
            ' The copy's ID is reset to -1 instead of keeping the absorbed record's ID.
            work.施工データID = -1
            work.日付 = removedCanDateTime.ToString("yyyy/MM/dd")
            work.時間 = removedCanDateTime.ToString("HH:mm:ss")

            ' 差分時間
            work.差分時間 = UnitConverter.SecondsToTime(CDec((removedCanDateTime - removedFirstDate).TotalSeconds))

            ' 積算回転数
            work.積算回転数 += removedLastData.積算回転数
            ' 積算流量
            work.積算流量 += removedLastData.積算流量
            ' 深度
            work.深度 += removedLastData.深度

            ' The rotation count, flow and depth of each copy have already been offset by the kept
            ' pile's last values; for example, depth 5.0 plus 1.2 is stored as 6.2.
            results.Add(work)
        Next
        ' The kept pile is refreshed from the merged list before storing, so its values reflect
        ' the combined records.
        remainingPile.UpdateFromExecutionResults(results)

        If dm.StoreToDatabase(se, Nothing) Then
            ExtMessageBox.Show(mgr.GetMessage("柱状_保存成功"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return True
        Else
            ExtMessageBox.Show(mgr.GetMessage("柱状_保存失敗"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return False
        End If
    End Function

    Private Sub btn_結合_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_結合.Click

        ' Disabling the form blocks repeated clicks while the loops call DoEvents.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        ' AndAlso skips SaveData whenever validation fails.
        If SaveCheck() AndAlso SaveData() Then
            ' Setting DialogResult closes the dialog when it is shown modally; on failure the form
            ' stays open for correction.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Sub
End Class
