' Loads one CF card file and turns it into a pile and its construction records. Read passes the
' file to CFDataReader and keeps its error and current-mode flag. When errors are set to be
' ignored it filters the records, and updateSelf then fills the public summary fields; setting
' Records also runs updateSelf. GenPile copies those summary fields into a new Pile and
' GenExecutionResults turns each record into an ExecutionResult, so Read or the Records setter
' must run first. m_withElectricCurrent, set by Read, decides everywhere whether the shared
' torque/current column counts as current or torque.
Option Explicit On
Option Strict On
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' CFカードファイル読み込み用クラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class CFCardFile
  Implements IPileGeneration
  ''' <summary>CFカードファイル名</summary>
  Private m_filename As String = Nothing
  ''' <summary>
  ''' Nothing until Read or the Records setter runs; updateSelf and GenExecutionResults read Count
  ''' without checking for Nothing.
  ''' </summary>
  Private m_records As List(Of CFDataRecord) = Nothing

  ''' <summary>開始日付</summary>
  Public 開始日 As String = Nothing
  ''' <summary>開始時間</summary>
  Public 開始時間 As String = Nothing
  ''' <summary>終了日付</summary>
  Public 終了日 As String = Nothing
  ''' <summary>終了時間</summary>
  Public 終了時間 As String = Nothing
  ''' <summary>号棟</summary>
  Public 号棟 As String = Nothing
  ''' <summary>杭番</summary>
  Public 杭番 As String = Nothing
  ''' <summary>分秒</summary>
  Public 分秒 As String = Nothing
  ''' <summary>深度</summary>
  Public 深度 As Decimal = 0
  ''' <summary>フィード速度</summary>
  Public フィード速度 As Decimal = 0
  ''' <summary>瞬時流量</summary>
  Public 瞬時流量 As Decimal = 0
  ''' <summary>積算流量</summary>
  Public 積算流量 As Decimal = 0
  ''' <summary>回転数</summary>
  Public 回転数 As Decimal = 0
  ''' <summary>積算回転数</summary>
  Public 積算回転数 As Decimal = 0
  ''' <summary>回転トルク</summary>
  Public 回転トルク As Decimal = 0
  ''' <summary>圧入力</summary>
  Public 圧入力 As Decimal = 0
  ''' <summary>電流</summary>
  Public 電流 As Decimal = 0
  ''' <summary>種別</summary>
  Public 種別 As Integer = 0
  ''' <summary>現場名</summary>
  Public 現場名 As String = Nothing

  ''' <summary>読み込み結果</summary>
  Public Enum ReadResult
    ''' <summary>問題なし</summary>
    問題なし = 0
    ''' <summary>問題あり</summary>
    問題あり = 1
    ''' <summary>不明なエラー</summary>
    不明なエラー = 2
  End Enum
  Private m_lastError As String = ""
  Private m_lastErrorRow As Integer = -1
  ''' <summary>最後に発生したエラー内容</summary>
  Public ReadOnly Property LastError() As String
    Get
      Return m_lastError
    End Get
  End Property
  ''' <summary>最後に発生したエラーは何行目か</summary>
  Public ReadOnly Property LastErrorRow() As Integer
    Get
      Return m_lastErrorRow
    End Get
  End Property

  Private m_withElectricCurrent As Boolean = False
  ''' <summary>電流モードか</summary>
  Public ReadOnly Property WithElectricCurrent() As Boolean
    Get
      Return m_withElectricCurrent
    End Get
  End Property


  ''' <summary>
  ''' インスタンス生成
  ''' </summary>
  ''' <param name="filename">CFカードファイル名</param>
  ''' <remarks></remarks>
  Public Sub New(ByVal filename As String)
    m_filename = filename
  End Sub

  Public ReadOnly Property FileName() As String
    Get
      Return m_filename
    End Get
  End Property


  ''' <summary>
  ''' 読み込み済みのレコード
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property Records() As List(Of CFDataRecord)
    Get
      Return m_records
    End Get
    Set(ByVal value As List(Of CFDataRecord))
      '処理しやすいようセットしたらすぐに自動更新する
      m_records = value
      updateSelf()
    End Set
  End Property

  ''' <summary>
  ''' 自動設定
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub updateSelf()
    ' An empty list returns early, so the summary fields keep whatever values they had before.
    If m_records.Count = 0 Then
      Exit Sub
    End If
    ' Start date and time come from the first record and end ones from the last, identifying
    ' fields from the first; numeric fields start at Decimal.MinValue so the first record always
    ' wins the maxima below.
    Dim us As UserSetting = UserSetting.GetObject(True)
    開始日 = m_records(0).日付
    開始時間 = m_records(0).時刻
    終了日 = m_records(m_records.Count - 1).日付
    終了時間 = m_records(m_records.Count - 1).時刻
    号棟 = m_records(0).号棟
    杭番 = m_records(0).杭番
    深度 = Decimal.MinValue
    フィード速度 = Decimal.MinValue
    瞬時流量 = Decimal.MinValue
    積算流量 = Decimal.MinValue
    回転数 = Decimal.MinValue
    積算回転数 = Decimal.MinValue
    回転トルク = Decimal.MinValue
    圧入力 = Decimal.MinValue
    電流 = Decimal.MinValue
    種別 = m_records(0).種別
    現場名 = m_records(0).現場名

    'Max値の処理
    If us.杭最大値_着点 Then
      ' In this mode the values are taken at the deepest point. pos is the first record with the
      ' greatest depth because the strict > keeps the earlier one on ties, e.g. depths 5, 12, 12,
      ' 8 give pos 1. Cumulative flow and rotations are still maxima over all records.
      Dim pos As Integer = 0
      For i As Integer = 0 To m_records.Count - 1
        Dim rec As CFDataRecord = m_records(i)
        If (rec.深度 > 深度) Then
          深度 = rec.深度
          pos = i
        End If
        積算流量 = Math.Max(積算流量, rec.積算流量)
        積算回転数 = Math.Max(積算回転数, rec.積算回転数)
      Next
      フィード速度 = m_records(pos).フィード速度
      瞬時流量 = m_records(pos).瞬時流量
      回転数 = m_records(pos).回転数
      圧入力 = m_records(pos).圧入力
      ' Only one of current or torque is filled from the shared column; the other is set to 0.
      If m_withElectricCurrent Then
        電流 = m_records(pos).回転トルク_電流_nocoeff
        回転トルク = 0
      Else
        回転トルク = m_records(pos).回転トルク_電流
        電流 = 0
      End If
    Else
      For Each rec As CFDataRecord In m_records
        深度 = Math.Max(深度, rec.深度)
        フィード速度 = Math.Max(フィード速度, rec.フィード速度)
        瞬時流量 = Math.Max(瞬時流量, rec.瞬時流量)
        積算流量 = Math.Max(積算流量, rec.積算流量)
        回転数 = Math.Max(回転数, rec.回転数)
        積算回転数 = Math.Max(積算回転数, rec.積算回転数)

        ' With the exclusion on, torque, current and press-in count only records outside the
        ' closed range: with 0 to 2, depths 0, 1.5 and 2 are skipped and 3 counts.
        If us.読込_除外深度_有効 Then
          If rec.深度 < us.読込_除外深度_開始 Or
             rec.深度 > us.読込_除外深度_終了 Then
            If m_withElectricCurrent Then
              電流 = Math.Max(電流, rec.回転トルク_電流_nocoeff)
            Else
              回転トルク = Math.Max(回転トルク, rec.回転トルク_電流)
            End If
            圧入力 = Math.Max(圧入力, rec.圧入力)
          End If
        Else
          If m_withElectricCurrent Then
            電流 = Math.Max(電流, rec.回転トルク_電流_nocoeff)
          Else
            回転トルク = Math.Max(回転トルク, rec.回転トルク_電流)
          End If
          圧入力 = Math.Max(圧入力, rec.圧入力)
        End If
      Next
      '値が設定されなかった場合
      If 回転トルク = Decimal.MinValue Then 回転トルク = 0
      ' These stay at the sentinel when every record was excluded, and the one of torque or
      ' current not used in this mode always does, so they are reported as 0.
      If 圧入力 = Decimal.MinValue Then 圧入力 = 0
      If 電流 = Decimal.MinValue Then 電流 = 0
    End If

  End Sub

  ''' <summary>
  ''' CFカードを読み込みます。
  ''' </summary>
  ''' <returns>読み込み結果</returns>
  ''' <remarks></remarks>
  Public Function Read() As ReadResult
    Dim ret As ReadResult = ReadResult.問題なし
    Dim cfread As New CFDataReader()

    ' Error state and current mode are reset first so nothing carries over from an earlier Read on
    ' the same instance.
    m_lastError = ""
    m_lastErrorRow = -1

    m_withElectricCurrent = False

    '読み込み
    m_records = cfread.Read(m_filename)

    'エラーのチェック。
    'だけど、ここでは通知しない。ほかの所で処理されているから。
    If cfread.LastError.Trim().Length > 0 Then
      m_lastError = cfread.LastError
      m_lastErrorRow = cfread.LastErrorRow

      ' Reader errors are only recorded here; the records it returned are still kept and
      ' summarised.
      ret = ReadResult.問題あり
    End If

    '電流モードか否か
    m_withElectricCurrent = cfread.WithElectricCurrent


    'エラーを無視するか？
    If ret <> ReadResult.問題なし _
       AndAlso m_records IsNot Nothing _
       AndAlso m_records.Count > 0 _
       AndAlso UserSetting.GetObject(True).IgnoreError Then
      '同じ号棟・杭番で、前回の時刻より後か同じ場合のみ有効とみなして
      'それ以外ははじく
      Dim et As New List(Of CFDataRecord)()
      ' The filter keeps only records with the first record's 号棟 and 杭番, since the prev values are
      ' only reassigned to equal ones. It also drops records timed earlier than the last kept one,
      ' while the first record passes with a difference of 0. Times 10:00, 10:05, 10:03, 10:06
      ' keep all but 10:03, and the result stays 問題あり.
      Dim prevGoubanName As String = m_records(0).号棟
      Dim prevGuiban As String = m_records(0).杭番
      Dim dt As Date

      dt = Nothing

      ' A timestamp that does not parse leaves dt at Date's default value.
      Date.TryParse(m_records(0).日付 & " " & m_records(0).時刻, dt)
      For i As Integer = 0 To m_records.Count - 1
        If prevGoubanName = m_records(i).号棟 AndAlso _
           prevGuiban = m_records(i).杭番 Then
          Dim dt2 As Date
          dt2 = Nothing
          Date.TryParse(m_records(i).日付 & " " & m_records(i).時刻, dt2)
          If (dt2 - dt).TotalSeconds < 0 Then
            'エラーを無視
          Else
            prevGoubanName = m_records(i).号棟
            prevGuiban = m_records(i).杭番
            dt = dt2
            et.Add(m_records(i))
          End If
        End If
      Next
      m_records = et
    End If

    ' A Nothing list is reported as an unknown error even when the reader gave no message, and
    ' updateSelf is skipped.
    If m_records Is Nothing Then
      ret = ReadResult.不明なエラー
    Else
      updateSelf()
    End If

    Return ret

  End Function

  ''' <summary>
  ''' 杭を生成する
  ''' </summary>
  ''' <param name="f">杭を帰属する現場</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GenPile(Optional ByVal f As Field = Nothing) As Pile Implements IPileGeneration.GenPile
    ' Copies the summary fields from the last updateSelf; without a field argument, 現場 and 現場ID
    ' keep Pile's defaults.
    Dim ret As New Pile()
    m_lastError = ""
    m_lastErrorRow = -1
    ret.開始日 = 開始日
    ret.開始時間 = 開始時間
    ret.終了日 = 終了日
    ret.終了時間 = 終了時間
    ret.号棟 = 号棟
    ret.杭番 = 杭番
    ret.Revision = 1
    ' IIf returns Object, hence the CType back to the enum under Option Strict.
    ret.電流データ有り = CType(IIf(m_withElectricCurrent, Pile.電流.あり, Pile.電流.なし), Pile.電流)
    If f IsNot Nothing Then
      ret.現場 = f
      ret.現場ID = f.現場ID
    End If
    Return ret
  End Function

  ''' <summary>
  ''' 施工データを生成する
  ''' </summary>
  ''' <param name="p">施工データが帰属する杭</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function GenExecutionResults(Optional ByVal p As Pile = Nothing) As List(Of ExecutionResult) Implements IPileGeneration.GenExecutionResults

    Dim ret As New List(Of ExecutionResult)()
    m_lastError = ""
    m_lastErrorRow = -1
    ' Records map one to one and in order. 差分時間 is the seconds since the first record, e.g.
    ' 10:00:00 then 10:01:30 gives 90 before SecondsToTime converts it.
    If m_records.Count > 0 Then
      Dim ser As DateTime = Nothing
      Date.TryParse(m_records(0).日付 & " " & m_records(0).時刻, ser)

      For i As Integer = 0 To m_records.Count - 1
        Dim er As New ExecutionResult()
        Dim dt As Date = Nothing
        Date.TryParse(m_records(i).日付 & " " & m_records(i).時刻, dt)
        er.日付 = m_records(i).日付
        er.時間 = m_records(i).時刻
        er.差分時間 = UnitConverter.SecondsToTime(CType((dt - ser).TotalSeconds, Decimal))
        er.深度 = m_records(i).深度
        er.フィード速度 = m_records(i).フィード速度
        er.瞬時流量 = m_records(i).瞬時流量
        er.積算流量 = m_records(i).積算流量
        er.回転数 = m_records(i).回転数
        er.積算回転数 = m_records(i).積算回転数


        ' Only the column matching the current mode is set; the other keeps ExecutionResult's
        ' default.
        If m_withElectricCurrent Then
          er.電流 = m_records(i).回転トルク_電流_nocoeff
        Else
          er.回転トルク = m_records(i).回転トルク_電流
        End If
        er.圧入力 = m_records(i).圧入力
        er.元日付 = m_records(i).日付
        er.元時間 = m_records(i).時刻
        er.種別 = m_records(i).種別
        er.現場名 = m_records(i).現場名

        ' Without a pile, 杭 and 杭ID are left unset.
        If p IsNot Nothing Then
          er.杭 = p
          er.杭ID = p.杭ID
        End If

        ret.Add(er)
      Next
    End If
    Return ret
  End Function
End Class
