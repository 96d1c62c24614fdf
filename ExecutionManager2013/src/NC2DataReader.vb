' Reads pile-driving records from an NC2 device as fixed-length memory blocks and turns them into
' a Pile and its ExecutionResult rows. The reader is built with a start address and a record
' count, which CorrectAddress and CorrectNum can change later. Read fetches each block with
' NC2Command.ReadData and parses it into an NC2DataRecord; it filters the records when errors are
' ignored and then calls updateSelf to fill the public summary fields. GenPile copies those
' summary fields into a new Pile, and GenExecutionResults converts each stored record, so both are
' meaningful after a Read or after Records is assigned. ReadFirstRow fills the summary fields from
' a single record and keeps no records.
Imports NC2IO

''' <summary>
''' NC2機器用データリーダー
''' </summary>
Public NotInheritable Class NC2DataReader
   Implements IPileGeneration

   ''' <summary>
   ''' リード結果
   ''' </summary>
   Enum ReadResult
      問題なし       ' = 0
      問題あり       ' = 1
      不明なエラー   ' = 2
   End Enum

   ' データを生成するためのベースデータ
   Public 開始日 As String = Nothing
   Public 開始時間 As String = Nothing
   Public 終了日 As String = Nothing
   Public 終了時間 As String = Nothing
   Public 号棟 As String = Nothing
   Public 杭番 As String = Nothing
   ''' <summary>
   ''' Decimal fields initialised with Nothing start at zero; updateSelf overwrites them with maxima
   ''' or with the deepest record's values.
   ''' </summary>
   Public 深度 As Decimal = Nothing
   Public フィード速度 As Decimal = Nothing
   Public 瞬時流量 As Decimal = Nothing
   Public 積算流量 As Decimal = Nothing
   Public 回転数 As Decimal = Nothing
   Public 積算回転数 As Decimal = Nothing
   Public 回転トルク As Decimal = Nothing
   Public 圧入力 As Decimal = Nothing

   ''' <summary>
   ''' Cleared at the start of ReadFirstRow, Read, GenPile and GenExecutionResults. On failure it is
   ''' filled with a resource message or the parser's error.
   ''' </summary>
   Private m_lastError As String = ""         ' 最終エラー

   Private m_records As List(Of NC2DataRecord) = _
      New List(Of NC2DataRecord)()           ' データレコード
   ''' <summary>
   ''' Device address of the first record; each further block lies TotalLength (from the current
   ''' profile's NC2 setting) after the previous one.
   ''' </summary>
   Private m_resultAddress As Integer = 0     ' 結果アドレス
   Private m_resultNum As Integer = 0         ' 結果数

   ''' <summary>
   ''' 最終エラーを得る
   ''' </summary>
   Public ReadOnly Property LastError() As String
      Get
         Return m_lastError
      End Get
   End Property

   ''' <summary>
   ''' データを表す文字列
   ''' </summary>
   Public ReadOnly Property Representation() As String
      Get
         ' Fills the resource message template with the building and pile number currently held in
         ' the summary fields.
         Return String.Format(ResMessage.GetObject().GetMessage("メモリ_杭表現"), 号棟, 杭番)
      End Get
   End Property

   ''' <summary>
   ''' データレコード
   ''' </summary>
   Public Property Records() As List(Of NC2DataRecord)
      Get
         Return m_records
      End Get
      Set(ByVal value As List(Of NC2DataRecord))
         m_records = value
         ' Assigning a list recomputes the summary fields. An empty list leaves the previous
         ' summary untouched, because updateSelf acts only on a non-empty list.
         updateSelf()
      End Set
   End Property

   ''' <summary>
   ''' 結果アドレス
   ''' </summary>
   Public ReadOnly Property ResultAddress() As Integer
      Get
         Return m_resultAddress
      End Get
   End Property

   ''' <summary>
   ''' 結果数
   ''' </summary>
   Public ReadOnly Property ResultNum() As Integer
      Get
         Return m_resultNum
      End Get
   End Property

   ''' <summary>
   ''' リードキャンセル
   ''' </summary>
   Public Sub ReadCancel()
      ' Only the records are cleared; the summary fields keep their last values.
      m_records.Clear()
   End Sub
   ''' <summary>
   ''' 先頭行だけを調べる。
   ''' 失敗の場合にはLastErrorの内容を調べよ
   ''' </summary>
   Public Function ReadFirstRow(ByVal device As NC2DeviceExt) As ReadResult
      Dim retval As ReadResult = ReadResult.問題なし

      Dim rm As ResMessage = ResMessage.GetObject()
      m_records.Clear()
      m_lastError = ""

      Dim pm As ProfileManager = ProfileManager.GetObject()
      If Not pm.CurrentProfile Is Nothing Then
         ' プロファイルが有効
         Dim s As NC2Setting = New NC2Setting(pm.CurrentProfile.NC2設定)

         Dim address As Integer = m_resultAddress
         Dim r As String = Nothing
         Dim us As UserSetting = UserSetting.GetObject(True)
         ' Reads at most m_resultNum blocks. Without IgnoreError the loop stops after the first
         ' attempt, whatever its result. With IgnoreError it skips unreadable blocks and stops at
         ' the first one that reads, so r holds the first readable block.
         For c As Integer = 0 To m_resultNum - 1
            r = NC2Command.ReadData(device, _
                                    address, _
                                    s.TotalLength)
            If Not us.IgnoreError OrElse Not r Is Nothing Then
               Exit For
            End If
            address += s.TotalLength
         Next
         ' r is still Nothing when every attempt failed or m_resultNum is 0. The error box is then
         ' shown, and the stored message carries the configured address and count.
         If r Is Nothing Then
            TELVOTOR.LanriVik.Control.ExtMessageBox.Show(rm.GetMessage("メモリ_リードエラー"), Nothing, _
                                                  MessageBoxButtons.OK, _
                                                  MessageBoxIcon.Error)
            Dim dataRecord As NC2DataRecord = New NC2DataRecord()
            m_lastError = String.Format(rm.GetMessage("メモリ_データなしエラー"), _
                                        m_resultAddress, m_resultNum)
            retval = ReadResult.問題あり
         Else
            ' 正しくデータを読み込んだ
            Dim dataRecord As NC2DataRecord = New NC2DataRecord()
            ' Line number 1 makes a length mismatch report as a format error. This one record
            ' supplies both the start and the end date/time.
            If dataRecord.Parse(r, s, 1) Then
               ' 正しくパース完了
               開始日 = dataRecord.日付
               開始時間 = dataRecord.時刻
               終了日 = dataRecord.日付
               終了時間 = dataRecord.時刻
               号棟 = dataRecord.号棟
               杭番 = dataRecord.杭番
               深度 = dataRecord.深度
               フィード速度 = dataRecord.フィード速度
               瞬時流量 = dataRecord.瞬時流量
               積算流量 = dataRecord.積算流量
               回転数 = dataRecord.回転数
               積算回転数 = dataRecord.積算回転数
               回転トルク = dataRecord.回転トルク
               圧入力 = dataRecord.圧入力
            Else
               ' パース失敗 (LastErrorに情報）
               m_lastError = dataRecord.LastError
               retval = ReadResult.問題あり
            End If
         End If
      Else
         ' プロファイルが無効
         m_lastError = rm.GetMessage("メモリ_プロファイルエラー")
         retval = ReadResult.問題あり
      End If

      Return retval
   End Function
   ''' <summary>
   ''' 自身を更新する
   ''' </summary>
   Private Sub updateSelf()
      ' Start date/time and pile identity come from the first record and end date/time from the
      ' last, so the list is expected in reading order.
      If m_records.Count > 0 Then
         ' レコードあり
         Dim us As UserSetting = UserSetting.GetObject(True)
         開始日 = m_records(0).日付
         開始時間 = m_records(0).時刻
         終了日 = m_records(m_records.Count - 1).日付
         終了時間 = m_records(m_records.Count - 1).時刻
         号棟 = m_records(0).号棟
         杭番 = m_records(0).杭番

         ' 初期は無効な値を設定する
         深度 = Decimal.MinValue
         フィード速度 = Decimal.MinValue
         瞬時流量 = Decimal.MinValue
         積算流量 = Decimal.MinValue
         回転数 = Decimal.MinValue
         積算回転数 = Decimal.MinValue
         回転トルク = Decimal.MinValue
         圧入力 = Decimal.MinValue

         ' Decimal.MinValue means "no value yet", so the first Math.Max comparison always takes
         ' the record's value. When 杭最大値_着点 is on, the instantaneous values come from the deepest
         ' record instead of their own maxima.
         If us.杭最大値_着点 Then
            '最大深度時のデータを書き込む
            Dim max_i As Integer = 0
            ' Strict > keeps the first record on ties: depths 3.00, 5.20, 5.20 select index 1.
            ' Cumulative flow and cumulative rotation still take their maxima across all records.
            For i As Integer = 0 To m_records.Count - 1
               Dim rec As NC2DataRecord = m_records(i)
               If rec.深度 > 深度 Then
                  深度 = rec.深度
                  max_i = i
               End If
               '積算流量,積算回転数は最大値を維持する
               積算流量 = Math.Max(積算流量, rec.積算流量)
               積算回転数 = Math.Max(積算回転数, rec.積算回転数)
            Next
            フィード速度 = m_records(max_i).フィード速度
            瞬時流量 = m_records(max_i).瞬時流量
            回転数 = m_records(max_i).回転数
            回転トルク = m_records(max_i).回転トルク
            圧入力 = m_records(max_i).圧入力
         Else
            ' Otherwise each field is its maximum over all records. Torque and press-in force are
            ' the exception: they ignore records whose depth lies inside the exclusion range.
            For Each rec As NC2DataRecord In m_records
               ' 最大値を調べる
               深度 = Math.Max(深度, rec.深度)
               フィード速度 = Math.Max(フィード速度, rec.フィード速度)
               瞬時流量 = Math.Max(瞬時流量, rec.瞬時流量)
               積算流量 = Math.Max(積算流量, rec.積算流量)
               回転数 = Math.Max(回転数, rec.回転数)
               積算回転数 = Math.Max(積算回転数, rec.積算回転数)

               Dim 深度除外 As Boolean = False
               If us.読込_除外深度_有効 = True Then
                  ' The range is inclusive at both ends: with 開始 1.00 and 終了 2.00, depths from
                  ' 1.00 to 2.00 are excluded, while 0.99 and 2.01 are counted.
                  If rec.深度 < us.読込_除外深度_開始 OrElse rec.深度 > us.読込_除外深度_終了 Then
                  Else
                     深度除外 = True
                  End If
               End If
               If 深度除外 = False Then
                  回転トルク = Math.Max(回転トルク, rec.回転トルク)
                  圧入力 = Math.Max(圧入力, rec.圧入力)
               End If
            Next
            ' If every record was excluded, torque and force still hold MinValue and are reset to
            ' 0 so the sentinel does not leak out.
            If 回転トルク = Decimal.MinValue Then
               回転トルク = 0
            End If
            If 圧入力 = Decimal.MinValue Then
               圧入力 = 0
            End If
         End If
      End If
   End Sub

   ''' <summary>
   ''' データリードを実行
   ''' </summary>
   ''' <param name="device">NC2機器</param>
   ''' <returns>リード結果</returns>
   Public Function Read(ByVal device As NC2DeviceExt) As ReadResult
      ' Unlike ReadFirstRow, this keeps every parsed record and summarises all of them.
      Dim retval As ReadResult = ReadResult.問題なし

      Dim rm As ResMessage = ResMessage.GetObject()
      m_records.Clear()
      m_lastError = ""

      Dim pm As ProfileManager = ProfileManager.GetObject()
      If Not pm.CurrentProfile Is Nothing Then
         ' プロファイルが有効
         Dim s As NC2Setting = New NC2Setting(pm.CurrentProfile.NC2設定)
         Dim address As Integer = m_resultAddress

         ' Reads one block per expected result. The address advances by TotalLength after every
         ' attempt, successful or not, so later blocks stay aligned.
         For c As Integer = 0 To m_resultNum - 1
            Dim r As String = NC2Command.ReadData(device, _
                                                  address, _
                                                  s.TotalLength)
            ' A failed read either records the error and moves on (IgnoreError) or aborts the
            ' whole read with an exception, leaving the records parsed so far in m_records.
            If r Is Nothing Then
               ' データリードNG
               If UserSetting.GetObject(True).IgnoreError Then
                  m_lastError = rm.GetMessage("メモリ_リードエラー")
                  retval = ReadResult.問題あり
               Else
                  Throw New System.Exception(rm.GetMessage("メモリ_リードエラー"))
               End If
            Else
               ' データリードOK
               Dim dataRecord As NC2DataRecord = New NC2DataRecord()
               ' c + 1 is passed as the line number, so only the first block reports a length
               ' mismatch as a wrong format and later blocks report it as short data. A record
               ' that fails to parse is dropped and its error is kept.
               If dataRecord.Parse(r, s, c + 1) Then
                  ' 正しくパースした
                  m_records.Add(dataRecord)
               Else
                  ' パース失敗 (LastErrorに情報が入っている)
                  m_lastError = dataRecord.LastError
                  retval = ReadResult.問題あり
               End If
            End If
            address += s.TotalLength
         Next

         ' 無視フラグがONで問題があるとき、時刻が逆行するデータは省く
         If retval <> ReadResult.問題なし AndAlso m_records.Count > 0 AndAlso UserSetting.GetObject(True).IgnoreError Then
            ' Runs only when something failed, errors are ignored and records remain. The list is
            ' rebuilt, keeping records with the same building and pile number as the first record
            ' and a timestamp no earlier than the last kept one. For times 10:00:00, 10:00:05,
            ' 09:59:00 and 10:00:10, all but the third are kept.
            Dim tmp_records As New System.Collections.Generic.List(Of NC2DataRecord)

            Dim point_before_ As String = m_records(0).号棟
            Dim point_before__ As String = m_records(0).杭番
            Dim datetime_before As New System.DateTime
            ' The first record's time is the starting reference, and that record is kept itself
            ' because its difference to itself is zero.
            System.DateTime.TryParse(m_records(0).日付 & " " & m_records(0).時刻, datetime_before)

            For i As Integer = 0 To m_records.Count - 1
               If point_before_ = m_records(i).号棟 AndAlso point_before__ = m_records(i).杭番 Then
                  Dim datetime_after As New System.DateTime
                  System.DateTime.TryParse(m_records(i).日付 & " " & m_records(i).時刻, datetime_after)
                  If (datetime_after - datetime_before).TotalSeconds >= 0 Then
                     point_before_ = m_records(i).号棟
                     point_before__ = m_records(i).杭番
                     datetime_before = datetime_after

                     tmp_records.Add(m_records(i))
                  End If
               End If
            Next

            m_records = tmp_records
         End If

         ' The summary fields change only when some record survived; otherwise they keep their
         ' earlier values.
         If m_records.Count > 0 Then
            updateSelf()
         End If
      Else
         ' プロファイルが無効
         m_lastError = rm.GetMessage("メモリ_プロファイルエラー")
         retval = ReadResult.問題あり
      End If

      Return retval
   End Function

   ''' <summary>
   ''' 杭を生成する
   ''' </summary>
   Public Function GenPile(Optional ByVal f As Field = Nothing) As Pile Implements IPileGeneration.GenPile

      ' Builds the pile from the summary fields only, with revision 1 and no current data. When a
      ' field is given, the pile is linked to it by object and by ID.
      Dim retval As Pile = New Pile()
      m_lastError = ""

      retval.開始日 = 開始日
      retval.開始時間 = 開始時間
      retval.終了日 = 終了日
      retval.終了時間 = 終了時間
      retval.号棟 = 号棟
      retval.杭番 = 杭番
      retval.Revision = 1
      retval.電流データ有り = Pile.電流.なし
      If Not f Is Nothing Then
         retval.現場 = f
         retval.現場ID = f.現場ID
      End If

      Return retval
   End Function

   Public Function GenExecutionResults(Optional ByVal p As Pile = Nothing) As System.Collections.Generic.List(Of ExecutionResult) Implements IPileGeneration.GenExecutionResults
      Dim retval As List(Of ExecutionResult) = New List(Of ExecutionResult)
      m_lastError = ""

      ' Each record becomes one result, with elapsed time measured from the first record: 10:00:00
      ' followed by 10:01:30 passes 90 seconds to UnitConverter.SecondsToTime. With no records an
      ' empty list is returned.
      If m_records.Count > 0 Then
         ' データあり
         Dim baseDT As DateTime = New DateTime()
         DateTime.TryParse(m_records(0).日付 + " " + m_records(0).時刻, baseDT)
         For c As Integer = 0 To m_records.Count - 1
            Dim exec_result As ExecutionResult = New ExecutionResult()
            Dim timeDT As DateTime = New DateTime()
            DateTime.TryParse(m_records(c).日付 + " " + m_records(c).時刻, timeDT)
            exec_result.日付 = m_records(c).日付
            exec_result.時間 = m_records(c).時刻
            exec_result.差分時間 = UnitConverter.SecondsToTime(CDec((timeDT - baseDT).TotalSeconds))

            exec_result.深度 = m_records(c).深度
            exec_result.フィード速度 = m_records(c).フィード速度
            exec_result.瞬時流量 = m_records(c).瞬時流量
            exec_result.積算流量 = m_records(c).積算流量
            exec_result.回転数 = m_records(c).回転数
            exec_result.積算回転数 = m_records(c).積算回転数
            exec_result.回転トルク = m_records(c).回転トルク
            exec_result.圧入力 = m_records(c).圧入力
            exec_result.元日付 = m_records(c).日付
            exec_result.元時間 = m_records(c).時刻
            ' The pile link is set only when a pile is passed.
            If Not p Is Nothing Then
               exec_result.杭 = p
               exec_result.杭ID = p.杭ID
            End If
            retval.Add(exec_result)
         Next
      End If

      Return retval
   End Function

   ''' <summary>
   ''' コンストラクタ
   ''' </summary>
   ''' <param name="resultAddress">結果アドレス</param>
   ''' <param name="resultNum">結果数</param>
   Public Sub New(ByVal resultAddress As Integer, ByVal resultNum As Integer)
      ' Only stores the address and count; nothing is read until Read or ReadFirstRow is called.
      m_resultAddress = resultAddress
      m_resultNum = resultNum
   End Sub
   ''' <summary>
   ''' リードアドレスを設定する
   ''' </summary>
   ''' <param name="resultAddress">結果アドレス</param>
   Public Sub CorrectAddress(ByVal resultAddress As Integer)
      ' Takes effect on the next Read or ReadFirstRow; records already stored are unaffected.
      m_resultAddress = resultAddress
   End Sub
   ''' <summary>
   ''' 結果数を設定する
   ''' </summary>
   ''' <param name="resultNum">結果数</param>
   Public Sub CorrectNum(ByVal resultNum As Integer)
      ' Like CorrectAddress, this changes only how many blocks the next read fetches.
      m_resultNum = resultNum
   End Sub
End Class
