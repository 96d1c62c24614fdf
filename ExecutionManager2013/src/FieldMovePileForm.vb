' Shows the current field's piles in a grid and moves the checked ones to another field that the
' user picks by number. The grid is filled once on load, and the same progress routine serves both
' that load and the move. The target number box resolves the number to a Field and stores it in
' lbl_現場.Tag, which the save check and the move button then rely on. A move runs only after the
' checks and a confirmation pass and no checked pile clashes with the target's piles; on success,
' Moved, MovedTargetNo and an OK dialog result tell the caller.
Imports TELVOTOR.LanriVik.Control

Public Class FieldMovePileForm

#Region "定義"
  ''' <summary>
  ''' Grid column indexes; chk is the selection column that the move button reads.
  ''' </summary>
  Private Enum sht_a_col
    ''' <summary>列:チェックボックス</summary>
    chk = 0
    ''' <summary>列:開始日付</summary>
    日付 = 1
    ''' <summary>列:開始時間</summary>
    開始時間 = 2
    ''' <summary>列:終了時間</summary>
    終了時間 = 3
    ''' <summary>列:号棟</summary>
    号棟 = 4
    ''' <summary>列:杭番</summary>
    杭番 = 5
    ''' <summary>列:最大深度</summary>
    最大深度 = 6
    ''' <summary>列:積算流量</summary>
    積算流量 = 7
    ''' <summary>列:積算回転数</summary>
    積算回転数 = 8
    ''' <summary>列:回転トルク</summary>
    回転トルク = 9
    ''' <summary>列:圧入力</summary>
    圧入力 = 10
  End Enum
#End Region ' 定義
#Region "メンバ変数"
  ''' <summary>
  ''' Source field, passed to the constructor and used both to load the grid and to perform the
  ''' move.
  ''' </summary>
  Private _field As Field = Nothing
  ''' <summary>
  ''' Set only after a successful move; it drives Moved and the OK dialog result.
  ''' </summary>
  Private _moved As Boolean = False
  Private _movedTargetNo As String = ""
#End Region ' メンバ変数
#Region "プロパティ"
  ''' <summary>
  ''' 移動が行われたかどうか
  ''' </summary>
  Public ReadOnly Property Moved() As Boolean
    Get
      Return _moved
    End Get
  End Property
  ''' <summary>
  ''' 杭を移動した先の現場No.
  ''' </summary>
  Public ReadOnly Property MovedTargetNo() As String
    Get
      Return _movedTargetNo
    End Get
  End Property
#End Region ' プロパティ
#Region "コンストラクタ"
  ''' <summary>
  ''' Leaves the grid and target label empty; the Load handler fills the grid.
  ''' </summary>
  Sub New(ByVal f As Field)
    Me.InitializeComponent()
    _field = f
    lbl_現場.Text = ""
    sht_a.MaxRows = 0
  End Sub
#End Region ' コンストラクタ
#Region "プライベートメソッド"
  ''' <summary>
  ''' data.loadしてrepresent
  ''' </summary>
  Private Sub loadAndRepresent()
    Dim d As DataMediator = DataMediator.GetObject
    Me.Enabled = False
    Me.Cursor = Cursors.WaitCursor : stsprg_main.Visible = True : stslbl_message.Text = "しばらくお待ちください..." : sht_a.Redraw = False
    Dim t = d.LoadPiles(_field)
    If t IsNot Nothing Then
      Dim i As Integer = 0
      Dim m As Integer = t.Count
      With sht_a
        .MaxRows = 0
        For Each p As Pile In t
          ' Progress counts every loaded pile, skipped ones too, so with 5 piles of which 2 are
          ' skipped the bar still runs 1 to 5 of 5.
          i += 1 : onSavingData(i, m)
          If p.Revision <> 100 Then Continue For
          .MaxRows += 1
          ' After the increment the new row is the last one; the first kept pile gives MaxRows 1
          ' and r 0.
          Dim r As Integer = .MaxRows - 1
          .InsertRow(r, 1)
          .Item(sht_a_col.日付, r).Text = p.開始日
          .Item(sht_a_col.開始時間, r).Text = p.開始時間
          .Item(sht_a_col.終了時間, r).Text = p.終了時間
          .Item(sht_a_col.号棟, r).Text = p.号棟
          .Item(sht_a_col.杭番, r).Text = p.杭番
          With p.MaxFields
            sht_a.Item(sht_a_col.最大深度, r).Text = .最大深度.ToString
            sht_a.Item(sht_a_col.積算流量, r).Text = .積算流量.ToString
            sht_a.Item(sht_a_col.積算回転数, r).Text = .積算回転数.ToString
            sht_a.Item(sht_a_col.回転トルク, r).Text = .回転トルク.ToString
            sht_a.Item(sht_a_col.圧入力, r).Text = .圧入力.ToString
          End With
          ' The row keeps its Pile, though the move reads the 号棟 and 杭番 cell text instead.
          .Rows(r).Tag = p
        Next
      End With
      ElCommon.AutoResize(sht_a, 10, 0)
    End If
    sht_a.Redraw = True : stslbl_message.Text = "" : stsprg_main.Visible = False : Me.Cursor = Cursors.Default : Me.Enabled = True
  End Sub
  ''' <summary>
  ''' Progress callback that the load calls and that is also passed to
  ''' MoveSelfPileIntoOtherToDatabase; DoEvents lets the bar repaint during long loops.
  ''' </summary>
  Private Sub onSavingData(ByVal count As Integer, ByVal maxCount As Integer)
    stsprg_main.Minimum = 0
    stsprg_main.Maximum = maxCount
    stsprg_main.Value = count
    System.Windows.Forms.Application.DoEvents()
  End Sub
  ''' <summary>
  ''' 画面起動
  ''' </summary>
  Private Sub frm_field_pilemove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Clears the result state each time the form loads.
    _moved = False : _movedTargetNo = ""
    loadAndRepresent()
  End Sub
  ''' <summary>
  ''' Tab or Enter
  ''' </summary>
  Private Sub txt_現場No_Leave2(ByVal sender As System.Object, ByVal e As TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs) Handles txt_現場No.Leave2
    ' Runs only when the text changed; the label and Tag are reset first, so a blank or unknown
    ' number leaves Tag Nothing and saveCheck then rejects it.
    If e.isChange = False Then Return
    Me.Cursor = Cursors.WaitCursor
    Dim r As ResMessage = ResMessage.GetObject
    lbl_現場.Text = ""
    lbl_現場.Tag = Nothing
    ' Moving into the source field itself is refused, and the box is cleared.
    If txt_現場No.Text.Trim = _field.現場No.Trim Then
      ExtMessageBox.Show(r.GetMessage("杭移動_現場No同一"), , , MessageBoxIcon.Exclamation)
      txt_現場No.Text = ""
    ElseIf txt_現場No.Text.Trim.Length > 0 Then
      Dim t As List(Of Field) = DataMediator.GetObject.LoadFields_現場No(txt_現場No.Text.Trim)
      ' Only the first field returned for the number is used.
      If t IsNot Nothing AndAlso t.Count > 0 Then
        With New System.Text.StringBuilder
          .Append(t.Item(0).現場名.Trim)
          lbl_現場.Text = .ToString
          lbl_現場.Tag = t.Item(0)
        End With
      End If
    End If
    Me.Cursor = Cursors.Default
  End Sub
  ''' <summary>
  ''' 保存前チェック
  ''' </summary>
  Private Function saveCheck() As Boolean
    Dim r As ResMessage = ResMessage.GetObject
    ' Turns off cell editing before the grid is read.
    sht_a.EditState = False
    If txt_現場No.Text.Trim.Length = 0 Then
      ExtMessageBox.Show(r.GetMessage("杭移動_現場No無し"), , , MessageBoxIcon.Error)
      txt_現場No.Select()
      Return False
    ElseIf lbl_現場.Tag Is Nothing Then
      ExtMessageBox.Show(r.GetMessage("杭移動_現場存在しない"), , , MessageBoxIcon.Error)
      txt_現場No.Select()
      Return False
    End If
    Return True
  End Function
  ''' <summary>
  ''' 移動
  ''' </summary>
  Private Sub btn_移動_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_移動.Click
    Dim r As ResMessage = ResMessage.GetObject
    If saveCheck() = False Then Return
    If ExtMessageBox.Show(r.GetMessage("杭移動_保存確認"), , MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Return
    Me.Enabled = False
    Me.Cursor = Cursors.WaitCursor : stsprg_main.Visible = True : stslbl_message.Text = r.GetMessage("杭移動_保存中")
    ' Collects the 号棟 and 杭番 keys of checked rows; if none are checked the empty list is still
    ' passed on.
    Dim targets As New List(Of Field.MovePileKeyT)
    For i As Integer = 0 To sht_a.MaxRows - 1
      System.Windows.Forms.Application.DoEvents()
      If sht_a.Item(sht_a_col.chk, i).Value > 0 Then
        Dim k As New Field.MovePileKeyT
        k.号棟 = sht_a.Item(sht_a_col.号棟, i).Text
        k.杭番 = sht_a.Item(sht_a_col.杭番, i).Text
        targets.Add(k)
      End If
    Next
    ' All of the target's piles are compared, whatever their revision; any trimmed key match stops
    ' the move before anything is written.
    Dim ps As List(Of Pile) = DataMediator.GetObject.LoadPiles(DirectCast(lbl_現場.Tag, Field))
    If ps IsNot Nothing AndAlso ps.Count > 0 Then
      For Each mv As Field.MovePileKeyT In targets
        For Each p As Pile In ps
          System.Windows.Forms.Application.DoEvents()
          If mv.号棟.Trim = p.号棟.Trim AndAlso mv.杭番.Trim = p.杭番.Trim Then
            ExtMessageBox.Show(r.GetMessage("杭移動_杭重複エラー"), , , MessageBoxIcon.Warning)
            GoTo L0
          End If
        Next
      Next
    End If
    If _field.MoveSelfPileIntoOtherToDatabase(DirectCast(lbl_現場.Tag, Field), targets, AddressOf onSavingData) Then
      ExtMessageBox.Show(r.GetMessage("杭移動_完了"), , , MessageBoxIcon.Information)
      _moved = True : _movedTargetNo = txt_現場No.Text.Trim
    Else
      ExtMessageBox.Show(r.GetMessage("杭移動_失敗"), , , MessageBoxIcon.Error)
    End If
' Shared cleanup reached after a duplicate, a success or a failure.
L0:
    stslbl_message.Text = "" : stsprg_main.Visible = False : Me.Cursor = Cursors.Default : Me.Enabled = True
    ' Only a successful move closes the dialog with OK; otherwise it stays open for another try.
    If _moved Then Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub
  ''' <summary>
  ''' 現場No取得
  ''' </summary>
  Private Sub btn_現場No_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_現場No.Click
    FieldSearchForm.StartPosition = FormStartPosition.CenterParent
    If FieldSearchForm.ShowDialog = DialogResult.OK Then
      Dim f As Field = FieldSearchForm.SelectedItem
      If f IsNot Nothing Then
        txt_現場No.Text = f.現場No.Trim
        ' Runs the Leave2 handler as if the box had been left after a change, so the chosen number
        ' resolves to the label and Tag.
        txt_現場No_Leave2(Nothing, New TELVOTOR.LanriVik.Control.SuperTextBox.Leave2EventArgs(New EventArgs, True, "", ""))
      End If
    End If
  End Sub
#End Region ' プライベートメソッド
End Class
