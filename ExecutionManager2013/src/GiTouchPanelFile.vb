' Reads touch panel log records from a PileAndResults through GiTouchPanelReader and condenses
' them into the public per-pile summary fields. From these it builds a Pile (GenPile) and one
' ExecutionResult per record (GenExecutionResults) for IPileGeneration. Read, or assigning
' Records, must come first: both end in updateSelf, which keeps the summary fields in step with
' the records, and both Gen methods only read the stored state. When the reader reports an error
' and the IgnoreError user setting is on, Read drops rows that change pile or go back in time. The
' reader's current flag decides whether the shared torque/current column is treated as 電流 or as
' 回転トルク.
Option Explicit On

Public NotInheritable Class GiTouchPanelFile
    Implements IPileGeneration

    Public Enum ReadResult
        問題なし
        問題あり
        不明なエラー
    End Enum

    ''' <summary>
    ''' Source handed to the reader on every Read; it is set once by the constructor.
    ''' </summary>
    Private m_datas As PileAndResults = Nothing
    Private m_records As System.Collections.Generic.List(Of GiTouchPanelRecord) = Nothing

    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1
    ''' <summary>
    ''' Set only by Read, from the reader; assigning Records leaves it as it was, so a list set
    ''' without a prior Read is treated as torque data.
    ''' </summary>
    Private m_withElectricCurrent As Boolean = False

    Public ReadOnly Property LastError As String
        Get
            Return m_lastError
        End Get
    End Property
    Public ReadOnly Property LastErrorRow As Integer
        Get
            Return m_lastErrorRow
        End Get
    End Property
    Public ReadOnly Property WithElectricCurrent As Boolean
        Get
            Return m_withElectricCurrent
        End Get
    End Property

    '-----------------------------------------------------
    Public 施工種別 As Integer = 0
    ''' <summary>
    ''' Summary of the loaded pile, along with 施工種別 above: updateSelf fills them from the records
    ''' and GenPile copies most of them onto the new Pile. The initializers apply only until records
    ''' are loaded.
    ''' </summary>
    Public 開始日 As String = Nothing
    Public 開始時間 As String = Nothing
    Public 終了日 As String = Nothing
    Public 終了時間 As String = Nothing
    Public 号棟 As String = Nothing
    Public 杭番 As String = Nothing
    Public 分秒 As String = Nothing
    Public 深度 As Decimal = CDec(0)
    Public フィード速度 As Decimal = CDec(0)
    Public 瞬時流量 As Decimal = CDec(0)
    Public 積算流量 As Decimal = CDec(0)
    Public 回転数 As Decimal = CDec(0)
    Public 積算回転数 As Decimal = CDec(0)
    Public 回転トルク As Decimal = CDec(0)
    Public 圧入力 As Decimal = CDec(0)
    Public 電流 As Decimal = CDec(0)
    Public 各種フラグ As Integer = 0
    Public 瞬時流量2 As Decimal = CDec(0)
    Public 積算流量2 As Decimal = CDec(0)
    Public 回転数2 As Decimal = CDec(0)
    Public 積算回転数2 As Decimal = CDec(0)
    Public 回転トルク2 As Decimal = CDec(0)                'Rev7
    Public 区間施工時間 As Decimal = CDec(0)
    Public 区間施工距離 As Decimal = CDec(0)
    Public 区間施工速度 As Decimal = CDec(0)
    Public 改良長 As Decimal = CDec(0)
    Public 空掘深度 As Decimal = CDec(0)
    Public 杭径 As Decimal = CDec(0)
    Public セメント比重 As Decimal = CDec(0)
    Public セメント添加量 As Decimal = CDec(0)
    Public 配合比 As Decimal = CDec(0)
    Public 羽根切回数 As Decimal = CDec(0)
    Public 羽根枚数 As Decimal = CDec(0)
    Public 杭条件 As Integer = 0                            'Rev2
    Public 杭条件単位 As Integer = 0                            'Rev2
    Public 杭条件目標値端数処理 As Integer = 0                  'Rev2
    Public 目標深度 As Decimal = CDec(0)                        'Rev2
    Public 杭1本当たり積算流量値 As Decimal = CDec(0)           'Rev2
    Public 杭1m当たり流量値 As Decimal = CDec(0)                'Rev2
    Public 緯度 As Decimal = CDec(0)                            'Rev3
    Public 経度 As Decimal = CDec(0)                            'Rev3
    Public 継杭したデータかどうか As Decimal = CDec(0)          'Rev3
    Public 施工時のPLCソフトウェアバージョン情報 As String = "1.0.0.0"                'Rev3
    Public 施工時のPCソフトウェアバージョン情報 As String = "1.0.0.0"                 'Rev3
    Public 管理トルク As Decimal = CDec(0)                      'Rev5
    Public 管理圧入力 As Decimal = CDec(0)                      'Rev5

    Public 階層数 As Integer = 1
    Public 先端羽根枚数 As Integer = 0
    Public 着底トルク As Decimal = 0

    Public Property Records As System.Collections.Generic.List(Of GiTouchPanelRecord)
        Get
            Return m_records
        End Get
        Set(value As System.Collections.Generic.List(Of GiTouchPanelRecord))
            m_records = value
            ' Assigning a list recomputes the summary at once; the value must not be Nothing,
            ' since updateSelf reads its Count.
            updateSelf()
        End Set
    End Property

    Public Sub New(data As PileAndResults)
        m_datas = data
    End Sub

    ''' <summary>
    ''' Does nothing for an empty list. Otherwise the dates, times, 号棟 and 杭番 come from the first
    ''' and last rows and the other constant values from the first row. The measured fields are
    ''' seeded with -1, and 各種フラグ with Integer.MinValue, so that any real reading replaces them in
    ''' the search below. 瞬時流量2, 積算流量2, 回転数2, 積算回転数2, 回転トルク2 and 各種フラグ are assigned by neither
    ''' branch and keep these seeds.
    ''' </summary>
    Private Sub updateSelf()
        If (m_records.Count <> 0) Then
            Dim setting As UserSetting = UserSetting.GetObject(True)

            開始日 = (m_records.Item(0)).日付
            開始時間 = (m_records.Item(0)).時刻
            終了日 = (m_records.Item(m_records.Count - 1)).日付
            終了時間 = (m_records.Item(m_records.Count - 1)).時刻
            号棟 = (m_records.Item(0)).号棟
            杭番 = (m_records.Item(0)).杭番

            深度 = CDec(-1)
            フィード速度 = CDec(-1)
            瞬時流量 = CDec(-1)
            積算流量 = CDec(-1)
            回転数 = CDec(-1)
            積算回転数 = CDec(-1)
            回転トルク = CDec(-1)
            圧入力 = CDec(-1)
            電流 = CDec(-1)
            各種フラグ = Integer.MinValue
            瞬時流量2 = CDec(-1)
            積算流量2 = CDec(-1)
            回転数2 = CDec(-1)
            積算回転数2 = CDec(-1)
            回転トルク2 = CDec(-1)
            区間施工時間 = CDec(-1)
            区間施工距離 = CDec(-1)
            区間施工速度 = CDec(-1)
            改良長 = CDec(-1)
            空掘深度 = CDec(-1)
            杭径 = CDec(-1)
            セメント比重 = CDec(-1)
            セメント添加量 = CDec(-1)
            配合比 = CDec(-1)
            羽根切回数 = CDec(-1)
            羽根枚数 = CDec(-1)
            杭条件 = 0
            杭条件単位 = 0
            杭条件目標値端数処理 = 0
            目標深度 = CDec(-1)
            杭1本当たり積算流量値 = CDec(-1)
            杭1m当たり流量値 = CDec(-1)
            施工種別 = (m_records.Item(0)).施工種別
            緯度 = (m_records.Item(0)).緯度
            経度 = (m_records.Item(0)).経度
            継杭したデータかどうか = (m_records.Item(0)).継杭したデータか
            施工時のPLCソフトウェアバージョン情報 = (m_records.Item(0)).施工時のPLCソフトウェアバージョン情報
            施工時のPCソフトウェアバージョン情報 = (m_records.Item(0)).施工時のPCソフトウェアバージョン情報
            管理トルク = (m_records.Item(0)).管理トルク
            管理圧入力 = (m_records.Item(0)).管理圧入力

            階層数 = 1
            先端羽根枚数 = 0

            着底トルク = (m_records.Item(0)).着底トルク

            ' With 杭最大値_着点 on, most values are taken from the single row with the greatest depth
            ' rather than maximized field by field; only 積算流量 and 積算回転数 are still maxima over all
            ' rows.
            If (setting.杭最大値_着点) Then
                Dim i As Integer = 0
                ' Stays 0 if no row's depth exceeds the -1 seed, so the first row is used in that
                ' case.
                Dim id As Integer = 0
                Dim row As GiTouchPanelRecord

                For i = 0 To (m_records.Count - 1)
                    row = m_records.Item(i)
                    ' The strict comparison keeps the first of several rows at the same greatest
                    ' depth: for depths 1.0, 3.5, 3.5, 2.0, id ends at 1.
                    If (row.深度 > 深度) Then
                        深度 = row.深度
                        id = i
                    End If

                    積算流量 = Math.Max(積算流量, row.積算流量)
                    積算回転数 = Math.Max(積算回転数, row.積算回転数)
                Next i

                フィード速度 = (m_records.Item(id)).フィード速度
                瞬時流量 = (m_records.Item(id)).瞬時流量
                回転数 = (m_records.Item(id)).回転数
                圧入力 = (m_records.Item(id)).圧入力

                改良長 = (m_records.Item(id)).改良長
                空掘深度 = (m_records.Item(id)).空掘深度
                杭径 = (m_records.Item(id)).杭径

                セメント比重 = (m_records.Item(id)).セメント比重
                セメント添加量 = (m_records.Item(id)).セメント添加量
                配合比 = (m_records.Item(id)).配合比

                羽根切回数 = (m_records.Item(id)).羽根切回数
                羽根枚数 = (m_records.Item(id)).羽根枚数

                杭条件 = (m_records.Item(id)).杭条件                   'Rev2
                杭条件単位 = (m_records.Item(id)).杭条件単位               ''Rev2
                杭条件目標値端数処理 = (m_records.Item(id)).杭条件目標値端数処理     ''Rev2
                目標深度 = (m_records.Item(id)).目標深度                   ''Rev2
                杭1本当たり積算流量値 = (m_records.Item(id)).杭1本当たり積算流量値     ''Rev2
                杭1m当たり流量値 = (m_records.Item(id)).杭1m当たり流量値      'Rev2

                区間施工時間 = (m_records.Item(id)).区間施工時間
                区間施工距離 = (m_records.Item(id)).区間施工距離
                区間施工速度 = (m_records.Item(id)).区間施工速度

                階層数 = (m_records.Item(id)).階層数
                先端羽根枚数 = (m_records.Item(id)).先端羽根枚数

                ' Only one of 電流 and 回転トルク is filled, depending on whether the file carried
                ' current. The other is set to 0, as in the peak branch.
                If (m_withElectricCurrent = True) Then
                    電流 = (m_records.Item(id)).回転トルク_電流_nocoeff
                    回転トルク = CDec(0)
                Else
                    回転トルク = (m_records.Item(id)).回転トルク_電流
                    電流 = CDec(0)
                End If
            Else
                ' Otherwise every field is the maximum over all rows. The integer fields are
                ' compared against their own seeds of 0, and 階層数 against 1, so these never come
                ' out below those values.
                Dim row As GiTouchPanelRecord
                For Each row In m_records
                    深度 = Math.Max(深度, row.深度)
                    フィード速度 = Math.Max(フィード速度, row.フィード速度)
                    瞬時流量 = Math.Max(瞬時流量, row.瞬時流量)
                    積算流量 = Math.Max(積算流量, row.積算流量)
                    回転数 = Math.Max(回転数, row.回転数)
                    積算回転数 = Math.Max(積算回転数, row.積算回転数)
                    改良長 = Math.Max(改良長, row.改良長)
                    空掘深度 = Math.Max(空掘深度, row.空掘深度)
                    杭径 = Math.Max(杭径, row.杭径)
                    セメント比重 = Math.Max(セメント比重, row.セメント比重)
                    セメント添加量 = Math.Max(セメント添加量, row.セメント添加量)
                    配合比 = Math.Max(配合比, row.配合比)
                    羽根切回数 = Math.Max(羽根切回数, row.羽根切回数)
                    羽根枚数 = Math.Max(羽根枚数, row.羽根枚数)
                    杭条件 = Math.Max(杭条件, row.杭条件)                   'Rev2
                    杭条件単位 = Math.Max(杭条件単位, row.杭条件単位)
                    杭条件目標値端数処理 = Math.Max(杭条件目標値端数処理, row.杭条件目標値端数処理)
                    目標深度 = Math.Max(目標深度, row.目標深度)                   ''Rev2
                    杭1本当たり積算流量値 = Math.Max(杭1本当たり積算流量値, row.杭1本当たり積算流量値)     ''Rev2
                    杭1m当たり流量値 = Math.Max(杭1m当たり流量値, row.杭1m当たり流量値)      'Rev2
                    区間施工時間 = Math.Max(区間施工時間, row.区間施工時間)
                    区間施工距離 = Math.Max(区間施工距離, row.区間施工距離)
                    区間施工速度 = Math.Max(区間施工速度, row.区間施工速度)

                    階層数 = Math.Max(階層数, row.階層数)
                    先端羽根枚数 = Math.Max(先端羽根枚数, row.先端羽根枚数)

                    ' The exclusion range filters only the torque or current maximum and the 圧入力
                    ' maximum; every other maximum still counts the excluded rows.
                    If (setting.読込_除外深度_有効 = True) Then
                        ' Rows at or between 開始 and 終了 are skipped, bounds included: with 2.0 to
                        ' 3.0, rows at 1.9 and 3.1 count, while rows at 2.0, 2.5 and 3.0 do not.
                        If (((row.深度 < setting.読込_除外深度_開始) Or (row.深度 > setting.読込_除外深度_終了))) Then
                            ' Only one of 電流 and 回転トルク accumulates, from 回転トルク_電流_nocoeff or from
                            ' 回転トルク_電流; the other keeps its -1 seed and is turned into 0 just
                            ' below.
                            If (m_withElectricCurrent = True) Then
                                電流 = Math.Max(電流, row.回転トルク_電流_nocoeff)
                            Else
                                回転トルク = Math.Max(回転トルク, row.回転トルク_電流)
                            End If
                            圧入力 = Math.Max(圧入力, row.圧入力)
                        End If
                    Else
                        If (m_withElectricCurrent = True) Then
                            電流 = Math.Max(電流, row.回転トルク_電流_nocoeff)
                        Else
                            回転トルク = Math.Max(回転トルク, row.回転トルク_電流)
                        End If
                        圧入力 = Math.Max(圧入力, row.圧入力)
                    End If
                Next

                '最大値に-1が出ていたらそれは0と読み替える。
                If (回転トルク = CDec(-1)) Then
                    回転トルク = CDec(0)
                End If
                ' A -1 here means no row was counted, for instance when every row lies inside the
                ' exclusion range.
                If (圧入力 = CDec(-1)) Then
                    圧入力 = CDec(0)
                End If
                If (電流 = CDec(-1)) Then
                    電流 = CDec(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds one ExecutionResult per stored record in order, and an empty list, never Nothing,
    ''' when there are none; m_records must not be Nothing. Only the records are read, so the
    ''' summary fields do not affect the output.
    ''' </summary>
    Public Function GenExecutionResults(Optional p As Pile = Nothing) As System.Collections.Generic.List(Of ExecutionResult) Implements IPileGeneration.GenExecutionResults
        Dim result As System.Collections.Generic.List(Of ExecutionResult) = New System.Collections.Generic.List(Of ExecutionResult)()

        ' No step below sets an error, so after this call both error values read as empty.
        m_lastError = ""
        m_lastErrorRow = -1

        If (m_records.Count > 0) Then
            Dim timeBase As DateTime = New DateTime()
            ' The first record's date and time is the zero point for 差分時間; an unparseable text
            ' leaves DateTime's default value in its place.
            DateTime.TryParse(m_records.Item(0).日付 & " " & m_records.Item(0).時刻, timeBase)

            Dim i As Integer
            For i = 0 To (m_records.Count - 1)
                Dim er As ExecutionResult = New ExecutionResult()
                Dim t As DateTime = New DateTime()

                DateTime.TryParse(m_records.Item(i).日付 & " " & m_records.Item(i).時刻, t)

                'この段階で、施工結果としての時間/差分時間は元日付/元時間の役割だけをする。さらに後段で合成日付/合成時間としての役割が与えられる。
                er.日付 = m_records.Item(i).日付
                er.時間 = m_records.Item(i).時刻
                ' Elapsed seconds from the first record: a first record at 10:00:00 and this one
                ' at 10:01:30 give 90 seconds, which UnitConverter.SecondsToTime converts into the
                ' stored value.
                er.差分時間 = UnitConverter.SecondsToTime(New Decimal((t - timeBase).TotalSeconds))

                er.深度 = m_records.Item(i).深度
                er.フィード速度 = m_records.Item(i).フィード速度
                er.瞬時流量 = m_records.Item(i).瞬時流量
                er.積算流量 = m_records.Item(i).積算流量
                er.回転数 = m_records.Item(i).回転数
                er.積算回転数 = m_records.Item(i).積算回転数

                ' Only one of er.電流 and er.回転トルク is set per row, matching the flag; the other
                ' keeps whatever ExecutionResult starts with.
                If (m_withElectricCurrent = True) Then
                    er.電流 = m_records.Item(i).回転トルク_電流_nocoeff
                Else
                    er.回転トルク = m_records.Item(i).回転トルク_電流
                End If

                er.圧入力 = m_records.Item(i).圧入力
                er.元日付 = m_records.Item(i).日付
                er.元時間 = m_records.Item(i).時刻
                er.各種フラグ = m_records.Item(i).各種フラグ
                er.瞬時流量2 = m_records.Item(i).瞬時流量2
                er.積算流量2 = m_records.Item(i).積算流量2
                er.回転数2 = m_records.Item(i).回転数2
                er.積算回転数2 = m_records.Item(i).積算回転数2
                er.回転トルク2 = m_records.Item(i).回転トルク2                  'Rev7

                er.区間施工時間 = m_records.Item(i).区間施工時間
                er.区間施工距離 = m_records.Item(i).区間施工距離
                er.区間施工速度 = m_records.Item(i).区間施工速度

                ' With a pile given, each row holds both the object and its 杭ID.
                If (p IsNot Nothing) Then
                    er.杭 = p
                    er.杭ID = p.杭ID
                End If

                result.Add(er)
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Copies the summary fields left by updateSelf onto a new Pile, so Read or Records must come
    ''' first. Revision is always 1, 電流データ有り follows the reader's current flag, and 深度, フィード速度,
    ''' 瞬時流量, 積算流量, 回転数, 回転トルク, 電流 and 圧入力 are not copied.
    ''' </summary>
    Public Function GenPile(Optional f As Field = Nothing) As Pile Implements IPileGeneration.GenPile
        Dim pile As Pile = New Pile()

        m_lastError = ""
        m_lastErrorRow = -1

        pile.施工種別 = 施工種別
        pile.開始日 = 開始日
        pile.開始時間 = 開始時間
        pile.終了日 = 終了日
        pile.終了時間 = 終了時間
        pile.号棟 = 号棟
        pile.杭番 = 杭番
        pile.Revision = 1
        pile.電流データ有り = If(m_withElectricCurrent, Pile.電流.あり, Pile.電流.なし)
        pile.改良長 = 改良長
        pile.空掘深度 = 空掘深度

        pile.杭径 = 杭径
        pile.セメント比重 = セメント比重
        pile.セメント添加量 = セメント添加量
        pile.配合比 = 配合比

        pile.羽根切回数 = 羽根切回数
        pile.羽根枚数 = 羽根枚数

        pile.杭条件 = 杭条件                   'Rev2
        pile.杭条件単位 = 杭条件単位        'Rev2
        pile.杭条件目標値端数処理 = 杭条件目標値端数処理 'Rev2
        pile.目標深度 = 目標深度                   'Rev2
        pile.杭1本当たり積算流量値 = 杭1本当たり積算流量値   'Rev2
        pile.杭1m当たり流量値 = 杭1m当たり流量値      'Rev2
        pile.緯度 = 緯度                   'Rev3
        pile.経度 = 経度                   'Rev3
        pile.継杭したデータか = 継杭したデータかどうか     'Rev3
        pile.施工時のPLCソフトウェアバージョン情報 = 施工時のPLCソフトウェアバージョン情報              'Rev3
        pile.施工時のPCソフトウェアバージョン情報 = 施工時のPCソフトウェアバージョン情報              'Rev3
        pile.管理トルク = 管理トルク                     'Rev5
        pile.管理圧入力 = 管理圧入力                     'Rev5
        pile.階層数 = 階層数
        pile.先端羽根枚数 = 先端羽根枚数

        pile.着底トルク = 着底トルク                     'Rev15

        ' A field, when given, is attached both as the object and as its 現場ID.
        If (f IsNot Nothing) Then
            pile.現場 = f
            pile.現場ID = f.現場ID
        End If

        Return pile
    End Function

    ''' <summary>
    ''' Replaces the records with a fresh reading and refreshes the summary. Returns 問題あり when the
    ''' reader left a non-blank LastError, and 不明なエラー whenever the final list is Nothing, which
    ''' overrides 問題あり.
    ''' </summary>
    Public Function Read() As ReadResult
        Dim result As ReadResult = ReadResult.問題なし

        Dim reader As GiTouchPanelReader = New GiTouchPanelReader()

        m_lastError = ""
        m_lastErrorRow = -1
        ' Reset before reading so that a failed read does not keep the previous file's flag.
        m_withElectricCurrent = False
        m_records = reader.Read(m_datas)

        If (reader.LastError.Trim.Length > 0) Then
            m_lastError = reader.LastError
            m_lastErrorRow = reader.LastErrorRow
            result = ReadResult.問題あり
        End If
        ' Taken even when the reader reported an error.
        m_withElectricCurrent = reader.WithElectricCurrent

        ' The cleanup runs only when an error was reported, rows exist and IgnoreError is on; a
        ' clean read keeps every row as the reader produced it.
        If (result <> ReadResult.問題なし) Then
            If ((m_records IsNot Nothing) AndAlso (m_records.Count > 0)) Then
                If (UserSetting.GetObject(True).IgnoreError = True) Then

                    '重複データを削除
                    Dim records As System.Collections.Generic.List(Of GiTouchPanelRecord) = New System.Collections.Generic.List(Of GiTouchPanelRecord)()

                    ' The running 号棟, 杭番 and time start from row 0, so row 0 always passes both
                    ' tests below and is kept.
                    Dim preGou As String = m_records.Item(0).号棟
                    Dim preKui As String = m_records.Item(0).杭番
                    Dim preDate As DateTime = New DateTime()
                    DateTime.TryParse(m_records.Item(0).日付 & " " & m_records.Item(0).時刻, preDate)

                    Dim i As Integer
                    ' Rows whose 号棟 or 杭番 differ from the last kept row are dropped, and since the
                    ' running values change only on kept rows, the output stays on the first row's
                    ' pile. Times 10:00, 10:05, 10:03, 10:06 keep 10:00, 10:05 and 10:06; equal
                    ' times are kept because the test is >= 0.
                    For i = 0 To (m_records.Count - 1)
                        'どこかの時点に来たとする
                        If ((preGou = m_records.Item(i).号棟) AndAlso (preKui = m_records.Item(i).杭番)) Then
                            '号棟と杭番が同じな状態で来たなら

                            Dim nowDate As DateTime = New DateTime()
                            ' An unparseable time leaves DateTime's default value, earlier than
                            ' any parsed time, so such a row is dropped unless the running time
                            ' failed to parse too.
                            DateTime.TryParse(m_records.Item(i).日付 & " " & m_records.Item(i).時刻, nowDate)
                            'ルールの下で時間の逆転が起きていた場合はそれを削る。
                            If (((nowDate - preDate)).TotalSeconds >= 0) Then
                                preGou = m_records.Item(i).号棟
                                preKui = m_records.Item(i).杭番
                                preDate = nowDate

                                records.Add(m_records.Item(i))
                            End If
                        End If
                    Next

                    ' The error message and result stay as reported even though the filtered rows
                    ' replace the reader's list.
                    m_records = records
                End If
            End If
        End If

        ' A Nothing list skips updateSelf, leaving the summary fields from any earlier read; an
        ' empty list runs it but changes nothing.
        If (m_records Is Nothing) Then
            result = ReadResult.不明なエラー
        Else
            updateSelf()
        End If

        Return result
    End Function
End Class
