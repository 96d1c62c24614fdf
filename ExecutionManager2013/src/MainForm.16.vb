' Sets up and fills two tabs of the main form and declares the per-tab state holders the form
' keeps. initializeTab_新タッチパネル読込柱状 returns the new touch-panel columnar tab to an empty, editable
' state using UserSetting defaults. represent_新タッチパネル柱状 then writes a Field into the same controls
' and locks them. initializeTab_機種M and represent_機種M clear and reload the model master sheet from
' DataMediator. The nested DataForTab classes hold each tab's current site, error lists, sort
' dialog and rows deleted but not yet saved.
Option Explicit On

Imports System.Collections.Generic
Imports System.Management
Imports TELVOTOR.LanriVik.Control
Imports TELVOTOR.LanriVik.Printing
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.InputMap
Imports GrapeCity.Win.ElTabelleSheet.CellType
Imports GrapeCity.Win.ElTabelleSheet.Notes
Imports GrapeCity.Win.ElTabelleSheet.Tag
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Excel
Imports System.Runtime.InteropServices

Partial Public Class MainForm
    Inherits C1RibbonForm

#Region "tab_新タッチパネル柱状"
#End Region

#Region "tab_機種M"
#End Region

#Region "掘進機M作成"
#End Region

#Region "CF柱状連続"
#End Region

#Region "CF柱状(人力圧入)"
#End Region

#Region "CF鋼管―"
#End Region

#Region "CF連状フォーム"
#End Region

#Region "現況データフォーム"
#End Region

#Region "杭フォーム"
#End Region

#Region "メモリフォーム"
#End Region

#Region "柱状２作成"
#End Region

    Private Sub initializeTab_新タッチパネル読込柱状()
        Dim us As UserSetting = UserSetting.GetObject(True)

        If us.ツールバーボタン文字 Then
            For Each tsi As ToolStripItem In tol_新タッチパネル.Items
                tsi.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next tsi
        End If
        If us.グラデーション = False Then
            pnl_新タッチパネル.Gradient = False
        End If

        ' Detaches any previously shown site and error list so the tab starts with no site
        ' selected.
        m_新タッチパネル柱状.現場 = Nothing
        m_新タッチパネル柱状.エラーファイル = Nothing

        ' The sort dialog is created only once and then reused, so the sort keys and directions
        ' from UserSetting are read only on the first call.
        If m_新タッチパネル柱状.並替画面 Is Nothing Then
            m_新タッチパネル柱状.並替画面 = New SortForm(sht_新タッチパネル_読込, _
                                        us.並び_新タッチパネル柱状1, us.昇降_新タッチパネル柱状1, _
                                        us.並び_新タッチパネル柱状2, us.昇降_新タッチパネル柱状2, _
                                        us.並び_新タッチパネル柱状3, us.昇降_新タッチパネル柱状3)
        End If

        ' Both the read sheet and the save sheet are emptied together, so neither keeps rows from
        ' an earlier site.
        sht_新タッチパネル_読込.MaxRows = 0
        sht_新タッチパネル_保存.MaxRows = 0

        With txt_新タッチパネル_現場No
            .Text = ""
        End With
        With txt_新タッチパネル_現場名
            .Text = ""
        End With
        With txt_新タッチパネル_住所
            .Text = ""
        End With
        With txt_新タッチパネル_施工開始日
            .Text = ""
        End With
        With txt_新タッチパネル_施工終了日
            .Text = ""
        End With
        ' These three inputs are reset to user-configured defaults rather than blank, unlike the
        ' text fields around them.
        txt_新タッチパネル_セメント比重.Value = us.固化材使用量_セメント比重
        txt_新タッチパネル_配合比.Value = us.固化材使用量_配合比
        nud_新タッチパネル_羽根枚数.Value = us.羽根枚数_初期値
        With txt_新タッチパネル_備考
            .Text = ""
        End With

        ' IME input is turned off for the code, date and numeric fields and turned on for the
        ' free-text fields.
        If us.IMEの制御 Then
            txt_新タッチパネル_現場No.ImeMode = ImeMode.Disable
            txt_新タッチパネル_現場名.ImeMode = ImeMode.On
            txt_新タッチパネル_住所.ImeMode = ImeMode.On
            txt_新タッチパネル_施工開始日.ImeMode = ImeMode.Disable
            txt_新タッチパネル_施工終了日.ImeMode = ImeMode.Disable
            txt_新タッチパネル_セメント比重.ImeMode = ImeMode.Disable
            txt_新タッチパネル_配合比.ImeMode = ImeMode.Disable
            txt_新タッチパネル_備考.ImeMode = ImeMode.On
        End If

        ' Enables every input that represent_新タッチパネル柱状 disables, so the tab can be edited again.
        txt_新タッチパネル_現場No.Enabled = True
        btn_新タッチパネル_現場no.Enabled = True
        btn_新タッチパネル_検索.Enabled = True
        txt_新タッチパネル_現場名.Enabled = True
        cbo_新タッチパネル_担当者名.Enabled = True
        txt_新タッチパネル_住所.Enabled = True
        txt_新タッチパネル_施工開始日.Enabled = True
        txt_新タッチパネル_施工終了日.Enabled = True
        txt_新タッチパネル_セメント比重.Enabled = True
        txt_新タッチパネル_配合比.Enabled = True
        nud_新タッチパネル_羽根枚数.Enabled = True
        txt_新タッチパネル_備考.Enabled = True
        btn_新タッチパネル_住所.Enabled = True
        ' DB save is disabled on reset; nothing in this method enables it.
        btn_新タッチパネル_DB保存.Enabled = False

        Call represent_担当者名コンボ(Me.cbo_新タッチパネル_担当者名)
        Call represent_機種名コンボ(Me.cbo_新タッチパネル_機種名)

        ' Columns 17 to 21 are hidden with the same indexes in both sheets, so the two sheets must
        ' keep the same column layout.
        Dim hideState As Boolean = True
        sht_新タッチパネル_読込.Columns(17).Hidden = hideState
        sht_新タッチパネル_保存.Columns(17).Hidden = hideState
        sht_新タッチパネル_読込.Columns(18).Hidden = hideState
        sht_新タッチパネル_保存.Columns(18).Hidden = hideState
        sht_新タッチパネル_読込.Columns(20).Hidden = hideState
        sht_新タッチパネル_保存.Columns(20).Hidden = hideState
        sht_新タッチパネル_読込.Columns(21).Hidden = hideState
        sht_新タッチパネル_保存.Columns(21).Hidden = hideState

        '** 1.4.1.4 追加
        sht_新タッチパネル_読込.Columns(19).Hidden = hideState
        sht_新タッチパネル_保存.Columns(19).Hidden = hideState
        '** 追加ここまで

    End Sub
    ''' <summary>
    ''' Stores f as the tab's current site, copies its values into the inputs and then disables
    ''' them; the DB save button is left in whatever state it was already in.
    ''' </summary>
    Private Sub represent_新タッチパネル柱状(ByVal f As Field)

        m_新タッチパネル柱状.現場 = f

        txt_新タッチパネル_現場No.Text = f.現場No
        txt_新タッチパネル_現場名.Text = f.現場名
        ' Clears any earlier selection before the text is set, so the combo shows the name stored
        ' on f.
        cbo_新タッチパネル_担当者名.SelectedItem = Nothing
        cbo_新タッチパネル_担当者名.Text = f.担当者名
        txt_新タッチパネル_住所.Text = f.住所
        txt_新タッチパネル_施工開始日.Text = f.施工開始日
        txt_新タッチパネル_施工終了日.Text = f.施工終了日
        txt_新タッチパネル_セメント比重.Value = f.セメント比重
        txt_新タッチパネル_配合比.Value = f.配合比
        nud_新タッチパネル_羽根枚数.Value = f.羽根枚数
        txt_新タッチパネル_備考.Text = f.備考

        txt_新タッチパネル_現場No.Enabled = False
        btn_新タッチパネル_現場no.Enabled = False
        btn_新タッチパネル_検索.Enabled = False
        txt_新タッチパネル_現場名.Enabled = False
        cbo_新タッチパネル_担当者名.Enabled = False
        txt_新タッチパネル_住所.Enabled = False
        txt_新タッチパネル_施工開始日.Enabled = False
        txt_新タッチパネル_施工終了日.Enabled = False
        txt_新タッチパネル_セメント比重.Enabled = False
        txt_新タッチパネル_配合比.Enabled = False
        nud_新タッチパネル_羽根枚数.Enabled = False
        txt_新タッチパネル_備考.Enabled = False
        btn_新タッチパネル_住所.Enabled = False

    End Sub
#Region "杭一覧"
#End Region

#Region "メモリ柱状"
#End Region

#Region "メモリ鋼管"
#End Region

#Region "担当者M"
#End Region

#Region "機種M"

    ''' <summary>
    ''' Empties the model sheet and the list of deleted models, and disables save and clear until
    ''' there are changes.
    ''' </summary>
    Private Sub initializeTab_機種M()
        Dim us As UserSetting = UserSetting.GetObject(True)

        If us.ツールバーボタン文字 Then
            For Each tsi As ToolStripItem In tol_機種M.Items
                tsi.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            Next tsi
        End If

        m_機種M.削除した機種.Clear()
        sht_機種M.MaxRows = 0

        btn_機種M_保存.Enabled = False
        btn_機種M_クリア.Enabled = False
    End Sub

    Private Sub represent_機種M()

        ' m_nowLoading is True while the sheet is rebuilt and is set back to False on both
        ' branches below.
        m_nowLoading = True

        Dim lstModel As List(Of Model)
        lstModel = DataMediator.GetObject.LoadModels
        ' When LoadModels returns Nothing, the sheet, the buttons and the deleted-model list are
        ' all left unchanged.
        If Not lstModel Is Nothing Then
            Dim sht As Sheet = sht_機種M

            sht.Redraw = False
            sht.MaxRows = 0
            For Each M As Model In lstModel
                ' The row count grows by one and a row is inserted at the new last index; for
                ' example, with 2 rows MaxRows becomes 3 and the model goes into row 2.
                sht.MaxRows += 1
                Dim rowIndex As Integer = sht.MaxRows - 1
                sht.InsertRow(rowIndex, 1)
                sht(0, rowIndex).Text = M.機種名
                ' Each row's Tag holds its own clone of the Model, kept separate from the list
                ' that was loaded.
                sht.Rows(rowIndex).Tag = M.Clone
            Next M
            sht.Redraw = True
            ' Resets the sheet's EditState after filling, so the loaded rows do not count as
            ' edits.
            sht.EditState = False

            btn_機種M_保存.Enabled = False
            btn_機種M_クリア.Enabled = False
            ' The sheet now matches the stored data, so pending deletions are dropped.
            m_機種M.削除した機種.Clear()
        End If

        m_nowLoading = False

    End Sub

#End Region

    ''' <summary>
    ''' Holds a pile generation together with a filtered counterpart.
    ''' </summary>
    Private Class DataPair
        Public Original As IPileGeneration = Nothing
        Public Filtered As IPileGeneration = Nothing
    End Class

    ''' <summary>
    ''' An XmlFile named "ExecutionResult" that carries the building and pile labels and an array
    ''' copy of the results list; passing Nothing for er throws when ToArray is called.
    ''' </summary>
    Private Class viewExecutionResults
        Inherits XmlFile

        Public 号棟 As String
        Public 杭番 As String
        Public 施工データ As Array

        Public Sub New(ByVal er As List(Of ExecutionResult), ByVal 号棟 As String, ByVal 杭番 As String)
            MyBase.New("ExecutionResult", "", "")
            Me.号棟 = 号棟
            Me.杭番 = 杭番
            施工データ = er.ToArray
        End Sub
    End Class

    ''' <summary>
    ''' Per-tab state: the current site, the error items collected for it, and the tab's reusable
    ''' sort dialog; the CF steel-pipe and new touch-panel classes below have the same shape.
    ''' </summary>
    Private Class DataForTab_CF柱状
        Public 現場 As Field
        Public エラーファイル As New List(Of CFErrorsListForm.ErrorItem)
        Public 並替画面 As SortForm
    End Class

    Private Class DataForTab_CF鋼管
        Public 現場 As Field
        Public エラーファイル As New List(Of CFErrorsListForm.ErrorItem)
        Public 並替画面 As SortForm
    End Class

    Private Class DataForTab_担当者M
        Public 削除した担当者 As New List(Of Charge)
    End Class

    Private Class DataForTab_現場検索
        Public 並替画面 As SortForm
    End Class

    ''' <summary>
    ''' Besides the site and sort dialog, it records deleted piles and two flags the pile list tab
    ''' keeps.
    ''' </summary>
    Private Class DataForTab_杭一覧
        Public 現場 As Field
        Public 並替画面 As SortForm
        Public 削除した杭 As New List(Of Pile)
        Public 更新必要 As Boolean
        Public 電流データ有り As Boolean
    End Class

    Private Class DataForTab_メモリ柱状
        Public 現場 As Field
        Public エラー As New List(Of NC2ErrorsList.ErrorItem)
        Public 並替画面 As SortForm
    End Class

    Private Class DataForTab_メモリ鋼管
        Public 現場 As Field
        Public エラー As New List(Of NC2ErrorsList.ErrorItem)
        Public 並替画面 As SortForm
    End Class

    Private Class DataForTab_新タッチパネル柱状
        Public 現場 As Field
        Public エラーファイル As New List(Of CFErrorsListForm.ErrorItem)
        Public 並替画面 As SortForm
    End Class

    ''' <summary>
    ''' Models removed from the sheet; initializeTab_機種M and represent_機種M clear this list.
    ''' </summary>
    Private Class DataForTab_機種M
        Public 削除した機種 As New List(Of Model)
    End Class

    ''' <summary>
    ''' Two-way choice with explicit integer values 0 and 1.
    ''' </summary>
    Private Enum whichIsOverloadOrAddResult As Integer
        Overload = 0
        Add = 1
    End Enum

    ''' <summary>
    ''' Ribbon colour themes stored as the integers 0 to 2.
    ''' </summary>
    Public Enum リボンテーマ As Integer
        Silver = 0
        Black = 1
        Blue = 2
    End Enum

End Class
