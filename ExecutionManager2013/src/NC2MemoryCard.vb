' Talks to an NC2 memory card through an NC2DeviceExt and the NC2Command helpers, and adds
' supporting classes for the NC2 record layout, machine information, the current profile and error
' messages. Each card operation in NC2MemoryCard opens the device only if it is closed and checks
' that a card is inserted. It then powers and locks the card, does its reads with the green LED
' on, and finally powers off, unlocks and closes. Scan reads the card header into a list of
' NC2DataReader entries and the last address. Correct must run after Scan, because it fills in
' missing addresses and record counts from neighbouring entries, the capacity stored by Scan and
' the record length from the current profile's NC2Setting. ProfileManager and PCInfo are created
' on first request and shared, and errors are shown to the user through ExtMessageBox instead of
' being thrown to callers.
Option Strict On
Option Explicit On

Imports NC2IO
Imports NC2IO.NC2Command
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control

''' <summary>
''' NC2メモリカードを表すクラス
''' </summary>
Public NotInheritable Class NC2MemoryCard

    '最終アドレス読み込み用の定数
    '[%HA00001][最終アドレス:6]の最終アドレスを読み込む
    Private Const LAST_ADDRESS_DIV As Integer = 6

    '読み込みデータ本数読み込み用の定数
    '[%HA00002][データ本数:3]のデータ本数を読み込む
    Private Const DATA_NUM_DIV As Integer = 3

    '結果アドレス読み込み用の定数
    '[%HA00003][結果]
    '{[結果アドレス:6]([結果数:4])}
    Private Const RESULT_ADDRESS_DIV As Integer = 6
    ''' <summary>
    ''' The header is read as consecutive fixed-width fields: 6 characters of last address at offset
    ''' 0, 3 of data count at offset 6, then one 6-character result address and one 4-character
    ''' record count per entry. Entry i therefore starts at offset 9 + 10 * i, so the second entry
    ''' (i = 1) has its address at 19 and its count at 25.
    ''' </summary>
    Private Const RESULT_NUM_DIV As Integer = 4

    ''' <summary>
    ''' Marks a result address that could not be read. Correct treats it as needing repair, and with
    ''' the deletion setting on, its test of address &lt;= 0 removes entries that still hold it.
    ''' </summary>
    Public Const INVALID_ADDRESS As Integer = -1
    ''' <summary>
    ''' Marks a record count that could not be read. Correct recomputes it from entry addresses or
    ''' the last address when it can.
    ''' </summary>
    Public Const INVALID_NUM As Integer = -1

    '-----------------------------------------------------------------
    'フィールド
    '-----------------------------------------------------------------
    Private m_device As NC2DeviceExt
    ''' <summary>
    ''' Filled by Scan in header order, one entry per header record. Correct edits entries in place
    ''' and may remove some. DataReaders returns this same list, so callers see those changes.
    ''' </summary>
    Private m_dataReaders As New List(Of NC2DataReader)
    ''' <summary>
    ''' Stays -1 until Scan reads the card's last address. Correct uses it to size the final entry.
    ''' </summary>
    Private m_lastAddress As Integer = -1
    ''' <summary>
    ''' Set by Scan. Correct reads its Capacity to choose the first entry's start address.
    ''' </summary>
    Private m_info As NC2MemoryInfo
    ''' <summary>
    ''' Nothing unless the card debug setting was on at construction, which is why every log call in
    ''' this class first checks for Nothing.
    ''' </summary>
    Private m_log As LogFile


    '-----------------------------------------------------------------
    'コンストラクタ
    '-----------------------------------------------------------------
    Sub New(ByVal dev As NC2DeviceExt)
        ' The device is kept for the object's lifetime, and each public operation opens and closes
        ' it itself.
        m_device = dev
        Dim set1 As UserSetting = UserSetting.GetObject(True)
        If set1.メモリカードDebug Then
            m_log = New LogFile(System.IO.Path.Combine(AppFolder.GetUserPath, "nc2.log"), True, True)
        End If

    End Sub



    ''' <summary>
    '''   読み込んだデータリーダー
    ''' </summary>
    Public ReadOnly Property DataReaders() As List(Of NC2DataReader)
        Get
            Return m_dataReaders
        End Get
    End Property

    ''' <summary>
    ''' Holds the value parsed from hex by Scan, or -1 before Scan has read it.
    ''' </summary>
    Public ReadOnly Property LastAddress() As Integer
        Get
            Return m_lastAddress
        End Get
    End Property

    ''' <summary>
    '''   読み込んだメモリカードの情報
    ''' </summary>
    Public ReadOnly Property Info() As NC2MemoryInfo
        Get
            Return m_info
        End Get
    End Property

    ''' <summary>
    '''   メモリカードを排出する
    ''' </summary>
    Public Sub Eject()
        ' Ejects only when this call found the device closed and a card present. The device is
        ' closed afterwards whether or not the eject ran, and any exception is shown in a message
        ' box instead of being thrown.
        Try
            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()
                'メモリカードの挿入をチェック
                If NC2Command.CheckCardInserted(m_device) Then

                    '排出命令を試みる
                    CardEject(m_device)
                End If
            End If
            m_device.Close()
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try
    End Sub

    ''' <summary>
    '''   メモリカードの挿入をチェック
    ''' </summary>
    Public Function CheckCardInserted() As Boolean
        ' Stays False if the device was already open, if no card is found or if an error occurs,
        ' so False alone does not mean the card is absent.
        Dim isOK As Boolean = False
        Try
            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()
                'メモリカードの挿入をチェック
                isOK = NC2Command.CheckCardInserted(m_device)
            End If
            m_device.Close()
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try
        Return isOK
    End Function

    ''' <summary>
    '''   メモリカードの情報を取得
    ''' </summary>
    ''' <returns>メモリカードの情報，失敗した場合はNOTHING</returns>
    ''' <remarks>ここではメモリカードがSANに対応しているか否かは無関係</remarks>
    Public Function GetCardInfo() As NC2MemoryInfo
        ' Returns Nothing unless every step succeeds: the device is closed on entry, a card is
        ' inserted, power-on and lock are accepted, and GetMemoryInfo returns a value.
        Dim info As NC2MemoryInfo = Nothing
        Try

            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()


                'メモリカードの挿入をチェック
                If NC2Command.CheckCardInserted(m_device) Then

                    ' Power-off and unlock follow whenever power-on succeeded, including when the
                    ' lock is refused.
                    If CardPowerOn(m_device) Then
                        '電源投入を試みる
                        If CardLock(m_device) Then
                            'メモリカードロックに成功すれば、情報を読み込む
                            LEDGreen(m_device)
                            info = NC2Command.GetMemoryInfo(m_device)
                            ' The LED stays green for 200 ms after the read before it is switched
                            ' off.
                            System.Threading.Thread.Sleep(200)
                            LEDOff(m_device)
                        End If
                        CardPowerOff(m_device)
                        CardUnlock(m_device)
                    End If
                End If
            End If
            m_device.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try
        Return info
    End Function

    ''' <summary>
    '''   電池残量をチェック
    ''' </summary>
    Public Function BatteryOK() As Boolean
        ' Follows the same open, power-on and lock sequence as GetCardInfo. The result is
        ' CheckBattery's answer, or False when any earlier step fails.
        Dim isOK As Boolean = False
        Try
            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()

                'メモリカードの挿入をチェック
                If NC2Command.CheckCardInserted(m_device) Then

                    If CardPowerOn(m_device) Then
                        '電源投入を試みる
                        If CardLock(m_device) Then
                            'メモリカードロックに成功すれば、情報を読み込む
                            LEDGreen(m_device)
                            ' Only this battery answer is kept. No warning is shown here, unlike
                            ' GetRestCap and Scan.
                            isOK = CheckBattery(m_device)
                            System.Threading.Thread.Sleep(200)
                            LEDOff(m_device)
                        End If
                        CardPowerOff(m_device)
                        CardUnlock(m_device)
                    End If
                End If
            End If
            m_device.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try
        Return isOK

    End Function

    ''' <summary>
    '''   残りデータ可能数を取得
    ''' </summary>
    Public Function GetRestCap() As Integer
        ' Returns 0 when the card cannot be reached or read. Otherwise it returns the gap between
        ' the address GetLastAddress reports and the last address stored on the card.
        Dim resMes As ResMessage = ResMessage.GetObject
        Dim cnt As Integer = 0

        Try

            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()

                'メモリカードの挿入をチェック
                If NC2Command.CheckCardInserted(m_device) Then

                    If CardPowerOn(m_device) Then
                        ' The Finally block makes sure power-off and unlock run once power-on has
                        ' succeeded, even when a read or the hex conversion throws.
                        Try
                            '電源投入を試みる
                            If CardLock(m_device) Then
                                'メモリカードロックに成功すれば、情報を読み込む
                                If Not CheckBattery(m_device) Then
                                    ' A low battery only warns the user, and the read continues.
                                    ExtMessageBox.Show(resMes.GetMessage("メモリ_電池電圧低い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                LEDGreen(m_device)
                                Dim adr_res As Integer = 0
                                Dim resultStr As String
                                Dim result As Integer = 0
                                Dim nextDataTopAddress As Integer = GetLastAddress(m_device)

                                ' Reads the 6-character last-address field at header offset 0, the
                                ' same field Scan reads first.
                                resultStr = ReadData(m_device, adr_res, LAST_ADDRESS_DIV)
                                If resultStr Is Nothing Then
                                    Throw New Exception(resMes.GetMessage("メモリ_リードエラー_最終アドレス"))
                                End If
                                ' The field is hexadecimal text, and the &H0 prefix lets the VB
                                ' conversion parse it, so "001000" becomes 4096. Text that is not
                                ' hex throws and is shown by the outer Catch.
                                result = CType("&H0" & resultStr, Integer)
                                ' Example: if GetLastAddress gives 8192 and the stored last
                                ' address is 4096, the method returns 8192 - 1 - 4096 = 4095.
                                cnt = nextDataTopAddress - 1 - result

                                System.Threading.Thread.Sleep(200)
                                LEDOff(m_device)
                            End If
                        Finally
                            CardPowerOff(m_device)
                            CardUnlock(m_device)
                        End Try
                    End If
                End If
            End If
            m_device.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try

        Return cnt

    End Function


    '------------------------------------------------------------------------------
    ''' <summary>
    '''   メモリカードのデータをスキャンする。
    ''' </summary>
    Public Delegate Sub OnReadingData(ByVal count As Integer, ByVal maxCount As Integer)
    ''' <summary>
    '''   [実行モード][%HA00001][最終アドレス]および 
    '''   [実行モード][%HA00002][データ本数]から実行モードデータの個数。
    '''   また，[%HA00003]以降の[結果アドレス]を読み込む
    ''' </summary>
    ''' <remarks>
    '''   既存のメモリカードデータの後に、新しいデータを追加する為
    '''   最終データの最後からデータを読み込む
    ''' </remarks>
    Public Sub Scan(Optional ByVal onReadingData As OnReadingData = Nothing)
        Dim resMes As ResMessage = ResMessage.GetObject

        ' Cleared before anything else, so a failed or skipped scan leaves an empty or partly
        ' filled list, never the previous results.
        m_dataReaders.Clear()

        Try

            If Not m_device.IsOpen Then
                'デバイスが開かれていない場合は開く
                m_device.Open()

                'メモリカードの挿入をチェック
                If NC2Command.CheckCardInserted(m_device) Then

                    If CardPowerOn(m_device) Then
                        Try
                            '電源投入を試みる
                            If CardLock(m_device) Then
                                'メモリカードロックに成功すれば、データを読み込む

                                If Not CheckBattery(m_device) Then
                                    ExtMessageBox.Show(resMes.GetMessage("メモリ_電池電圧低い"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                LEDGreen(m_device)
                                If Not m_log Is Nothing Then
                                    m_log.Add("メモリカードスキャン開始...")
                                End If
                                ' Stored for Correct, which uses its Capacity to place the first
                                ' entry.
                                m_info = GetMemoryInfo(m_device)

                                Dim adr_res As Integer = 0
                                Dim resultStr As String
                                Dim result As Integer = 0
                                resultStr = ReadData(m_device, adr_res, LAST_ADDRESS_DIV)
                                If resultStr Is Nothing Then
                                    Throw New Exception(resMes.GetMessage("メモリ_リードエラー_最終アドレス"))
                                End If
                                ' Parsed as hex, so "00A000" gives 40960. A value of 0 or less
                                ' skips the data-count read, leaves result at 0, and so skips the
                                ' entry loop.
                                m_lastAddress = CType("&H0" & resultStr, Integer)
                                ' adr_res is advanced by hand after each read, so each following
                                ' field is read from the next offset.
                                adr_res = adr_res + LAST_ADDRESS_DIV

                                If LastAddress > 0 Then
                                    resultStr = ReadData(m_device, adr_res, DATA_NUM_DIV)
                                    If resultStr Is Nothing Then
                                        Throw New Exception(resMes.GetMessage("メモリ_リードエラー_データ本数"))
                                    End If
                                    ' The data count is decimal, unlike the addresses. If it does
                                    ' not parse, result becomes 0 and no entries are read.
                                    Integer.TryParse(resultStr, result)
                                    adr_res = adr_res + DATA_NUM_DIV
                                End If
                                ' Each pass reads one 10-character entry: a 6-character hex
                                ' address, then a 4-character decimal count.
                                For i As Integer = 0 To result - 1
                                    ' Lets the UI process messages between card reads during a
                                    ' long scan.
                                    Application.DoEvents()

                                    Dim resultAddress As Integer = INVALID_ADDRESS
                                    Dim resultNum As Integer = INVALID_NUM
                                    resultStr = ReadData(m_device, adr_res, RESULT_ADDRESS_DIV)
                                    ' A failed read leaves INVALID_ADDRESS, but the offset still
                                    ' advances, so later entries stay aligned and Correct can
                                    ' repair this one.
                                    If Not resultStr Is Nothing Then
                                        resultAddress = CType("&H0" & resultStr, Integer)
                                    End If
                                    adr_res = adr_res + RESULT_ADDRESS_DIV

                                    resultStr = ReadData(m_device, adr_res, RESULT_NUM_DIV)
                                    If Not resultStr Is Nothing Then
                                        ' Decimal conversion. Non-numeric text throws, which ends
                                        ' the scan through the outer Catch after the Finally has
                                        ' powered off and unlocked the card, and the entries read
                                        ' so far stay in the list.
                                        resultNum = CType(resultStr, Integer)
                                    End If
                                    adr_res = adr_res + RESULT_NUM_DIV

                                    If Not m_log Is Nothing Then
                                        m_log.Add(String.Format("({0}本目) 開始アドレス:{1:X8}H, レコード数:{2}", i + 1, resultAddress, resultNum))
                                    End If


                                    ' Every entry is added, including ones with invalid fields, so
                                    ' list positions match header order for Correct's
                                    ' neighbour-based repairs.
                                    Dim dataZone As New NC2DataReader(resultAddress, resultNum)
                                    m_dataReaders.Add(dataZone)

                                    If Not onReadingData Is Nothing Then
                                        ' The progress callback receives the number of entries
                                        ' read so far and the total, for example (3, 12) after the
                                        ' third of twelve entries.
                                        onReadingData(i + 1, result)
                                    End If
                                Next

                                System.Threading.Thread.Sleep(200)
                                LEDOff(m_device)
                            End If
                        Finally
                            CardPowerOff(m_device)
                            CardUnlock(m_device)
                        End Try
                    End If
                End If
            End If
            m_device.Close()

        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            If m_device.IsOpen Then m_device.Close()
        End Try
    End Sub

    ''' <summary>
    '''   スキャンしたデータの補正をかける
    ''' </summary>
    Public Sub Correct()
        Try
            If Not Me.m_log Is Nothing Then
                Me.m_log.Add("メモリカードアドレス補正開始...")
            End If
            Dim set1 As UserSetting = UserSetting.GetObject(True)
            ' Stays 0 when no profile is current. Address repair then just copies the previous
            ' address, and count repair fails at its conversion.
            Dim deviceLen As Integer = 0
            Dim pro1 As ProfileManager = ProfileManager.GetObject
            If Not pro1.CurrentProfile Is Nothing Then
                ' The record length is the sum of the field lengths in the profile's NC2 setting
                ' string, so "0,1|1,4" gives 5.
                Dim set2 As New NC2Setting(pro1.CurrentProfile.NC2設定)
                deviceLen = set2.TotalLength
            End If

            ' Entries are visited front to back. When entry i is repaired, entry i - 1 already
            ' carries any address and count corrected in the previous pass.
            For i As Integer = 0 To Me.m_dataReaders.Count - 1
                Dim d1 As NC2DataReader = Me.m_dataReaders(i)

                '--- アドレス補正が必要かをチェック
                If set1.メモリカード全て補正 OrElse d1.ResultAddress = INVALID_ADDRESS Then
                    ' With the correct-all setting on, every entry's address is recomputed, not
                    ' only the unreadable ones.
                    If i > 0 Then
                        '例えば，2項目に補正が必要であれば，
                        '[1項目の結果アドレス]＋[1項目のレコード数]
                        '＝[2項目の開始アドレス]と仮定する
                        Dim d0 As NC2DataReader = Me.m_dataReaders(i - 1)
                        If d0.ResultAddress <> INVALID_ADDRESS AndAlso _
                           d0.ResultNum <> INVALID_NUM Then
                            ' Example: a previous entry at 4096 with 10 records of length 40 gives
                            ' 4096 + 10 * 40 = 4496 as this entry's start.
                            Dim adrCorrect1 As Integer = d0.ResultAddress + d0.ResultNum * deviceLen
                            ' A result that is not positive leaves the entry unchanged.
                            If adrCorrect1 > 0 Then
                                d1.CorrectAddress(adrCorrect1)
                                If Not Me.m_log Is Nothing Then
                                    Me.m_log.Add(String.Format("アドレス補正:{0}本目=>{1:X8}H", i + 1, d1.ResultAddress))
                                End If
                            End If
                        End If
                    Else
                        '1項目が補正が必要であれば，
                        'すべてのNC2クリーニングデータはこの値の後から記録される
                        Dim d1AddressCorrect1 As Integer = 4096
                        ' The first entry defaults to 4096, or to 1024 for Capacity 128 and 2048
                        ' for Capacity 256. This relies on m_info having been set by Scan.
                        If m_info.Capacity = 128 Then
                            d1AddressCorrect1 = 1024
                        ElseIf m_info.Capacity = 256 Then
                            d1AddressCorrect1 = 2048
                        End If
                        d1.CorrectAddress(d1AddressCorrect1)
                        If Not Me.m_log Is Nothing Then
                            Me.m_log.Add(String.Format("アドレス補正:{0}本目=>{1:X8}H", i + 1, d1.ResultAddress))
                        End If
                    End If
                End If

                '--- レコード数補正が必要かをチェック
                If set1.メモリカード全て補正 OrElse d1.ResultNum = INVALID_NUM Then
                    ' The last entry's count is derived from the card's last address, and every
                    ' other entry's count from the next entry's start.
                    If i = Me.m_dataReaders.Count - 1 Then
                        '最後の項目であれば，
                        '(最終アドレス－開始アドレス)÷NC2データ長＝レコード数として計算する
                        If d1.ResultAddress <> INVALID_ADDRESS Then
                            ' '/' divides as Double, and CType rounds to the nearest integer with
                            ' ties going to even, so (5000 - 4096) / 40 = 22.6 gives 23. A record
                            ' length of 0 makes the quotient non-finite, the conversion throws,
                            ' and the remaining corrections stop in the Catch.
                            Dim n1Correct As Integer = CType((Me.m_lastAddress - d1.ResultAddress) / deviceLen, Integer)
                            If n1Correct >= 0 Then
                                d1.CorrectNum(n1Correct)
                                If Not Me.m_log Is Nothing Then
                                    Me.m_log.Add(String.Format("レコード数補正:{0}本目=>{1}", i + 1, d1.ResultNum))
                                End If
                            End If
                        End If
                    Else
                        ' The next entry's address has not been corrected yet, because it is
                        ' handled in the next pass, so an unreadable next address blocks this
                        ' count.
                        If i + 1 < Me.m_dataReaders.Count Then
                            '例えば，1項目にレコード数の補正が必要であれば，
                            '(2項目のアドレス－1項目のアドレス)÷NC2データ＝レコード数と仮定し，レコード数を計算する
                            Dim d2 As NC2DataReader = Me.m_dataReaders(i + 1)
                            If d2.ResultAddress <> INVALID_ADDRESS AndAlso _
                                d1.ResultAddress <> INVALID_ADDRESS Then
                                ' Example: entries at 4096 and 4496 with length 40 give (4496 -
                                ' 4096) / 40 = 10 records. A next address below this one gives a
                                ' negative count, which is ignored.
                                Dim n1Correct As Integer = CType((d2.ResultAddress - d1.ResultAddress) / deviceLen, Integer)
                                If n1Correct >= 0 Then
                                    d1.CorrectNum(n1Correct)
                                    If Not Me.m_log Is Nothing Then
                                        Me.m_log.Add(String.Format("レコード数補正:{0}本目=>{1}", i + 1, d1.ResultNum))
                                    End If
                                End If
                            End If
                        End If

                    End If
                End If
            Next

            ' Runs after all corrections, so only entries still lacking a positive address or
            ' count are removed.
            If set1.メモリカード補正不可データ削除 Then
                '補正しなかった場合は，レコードを削除
                For i As Integer = Me.m_dataReaders.Count - 1 To 0 Step -1
                    ' Walking backwards keeps the positions of unvisited entries valid after
                    ' RemoveAt, so the logged i + 1 is still the entry's original position.
                    ' INVALID markers and zero values are removed alike.
                    If Me.m_dataReaders(i).ResultAddress <= 0 OrElse Me.m_dataReaders(i).ResultNum <= 0 Then
                        If Not Me.m_log Is Nothing Then
                            Me.m_log.Add(String.Format("レコード削除:{0}本目(Address {1:X8}H, Num {2})", i + 1, Me.m_dataReaders(i).ResultAddress, Me.m_dataReaders(i).ResultNum))
                        End If
                        Me.m_dataReaders.RemoveAt(i)
                    End If
                Next
            End If
        Catch ex As Exception
            ' Errors are logged when the debug log is on, and always shown to the user.
            ' Corrections made before the error remain.
            If Not Me.m_log Is Nothing Then
                Me.m_log.Add(ex.Message)
            End If
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class

''' <summary>
'''   NC2設定を表すクラス
''' </summary>
Public NotInheritable Class NC2Setting

    '-----------------------------------------------------------------------------
    '   フィールド
    '-----------------------------------------------------------------------------
    Private m_items As New List(Of Field)

    '-----------------------------------------------------------------------------
    '   NC2プロパティ
    '-----------------------------------------------------------------------------
    ''' <summary>
    '''   NC2設定項目を取得
    ''' </summary>
    Public ReadOnly Property Items() As List(Of Field)
        Get
            ' Returned directly, so changes made by callers alter TotalLength and ToString.
            Return m_items
        End Get
    End Property

    ''' <summary>
    '''   NC2端子全体の長さ
    ''' </summary>
    Public ReadOnly Property TotalLength() As Integer
        Get
            ' Sums only Length and ignores Index, so fields (0,1) and (1,4) total 5. An empty
            ' setting gives 0, which Correct then uses as its record length.
            Dim len1 As Integer = 0
            For Each f1 In m_items
                len1 = len1 + f1.Length
            Next
            Return len1
        End Get
    End Property

    '-----------------------------------------------------------------------------
    '   メソッド
    '-----------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    ''' <summary>
    '''   プロジェクト[入外接続]フィールド表示からNC2設定を設定
    ''' </summary>
    ''' <param name="str">NC2設定文字列(0,1|1,4)</param>
    Public Sub FromString(ByVal str As String)
        ' Previous fields are dropped first, so a blank string leaves no fields.
        Me.m_items.Clear()

        '   0,1|1,4
        If str.Trim.Length > 0 Then
            ' Each '|' part must contain at least one comma, because a part without one makes
            ' sss1(1) throw. Numbers that do not parse stay 0, and text after a second comma is
            ' ignored.
            Dim ss1() As String = str.Split(New Char() {CType("|", Char)})
            For i As Integer = 0 To ss1.Length - 1
                Dim sss1() As String = ss1(i).Split(New Char() {CType(",", Char)})
                Dim field1 As New Field
                Integer.TryParse(sss1(0), field1.Index)
                Integer.TryParse(sss1(1), field1.Length)
                Me.m_items.Add(field1)
            Next
        End If

    End Sub

    '------------------------------------------------------------------------------
    ''' <summary>
    '''   プロジェクト[入外接続]フィールド表示に表示する
    ''' </summary>
    ''' <returns>NC2設定文字列(0,1|1,4)</returns>
    Public Overrides Function ToString() As String
        ' Rebuilds the same "index,length" pairs joined by '|', so passing the result to
        ' FromString restores the same fields.
        Dim str As String = ""
        For Each f1 In Me.m_items
            Dim str1 As String = f1.Index.ToString & "," & f1.Length.ToString
            If str <> "" Then str = str & "|"
            str = str & str1
        Next
        Return str
    End Function

    ''' <summary>
    ''' A Nothing string throws at Trim, because FromString does not check for it.
    ''' </summary>
    Public Sub New(ByVal str As String)
        FromString(str)
    End Sub

    ''' <summary>
    ''' A plain mutable pair. TryParse writes directly into its public fields.
    ''' </summary>
    Public Class Field
        Public Index As Integer
        Public Length As Integer
    End Class

End Class

''' <summary>
''' Gathers CPU, OS, runtime, memory, fixed-drive, board and database-file figures, then formats
''' them as key and value rows for display.
''' </summary>
Public NotInheritable Class PCInfo

    ''' <summary>
    ''' The CPU and drive lists are parallel: index i in each list refers to the same CPU or drive,
    ''' and m_cpuNum and m_driveNum equal the list lengths.
    ''' </summary>
    Private m_cpuNum As Integer
    Private m_cpuName As New List(Of String)
    Private m_cpuMaxClock As New List(Of Integer)
    Private m_osName As String
    Private m_clrVersion As String
    Private m_totalPhysicalMemory As ULong
    Private m_availablePhysicalMemory As ULong
    Private m_driveNum As Integer
    Private m_driveName As New List(Of String)
    Private m_driveFormat As New List(Of String)
    Private m_driveFreeSpace As New List(Of Long)
    Private m_driveTotalSpace As New List(Of Long)
    Private m_motherBoardName As String
    Private m_dataFileSize As Integer = 0


    Private Shared m_instance As PCInfo = Nothing
    ''' <summary>
    ''' Creates the instance and fills it by calling Check on the first request. Later calls return
    ''' the cached figures unless Check is called again.
    ''' </summary>
    Public Shared Function GetObject() As PCInfo
        If m_instance Is Nothing Then
            m_instance = New PCInfo
            m_instance.Check()
        End If

        Return m_instance
    End Function

    ''' <summary>
    '''   CPUの数を取得
    ''' </summary>
    Public ReadOnly Property CpuNum() As Integer
        Get
            Return m_cpuNum
        End Get
    End Property

    ''' <summary>
    '''   指定したCPUの名称を取得
    ''' </summary>
    Public Function CpuName(ByVal index As Integer) As String
        ' The index must be below CpuNum, or the list throws ArgumentOutOfRangeException.
        Return m_cpuName(index)
    End Function

    ''' <summary>
    '''   指定したCPUの最大クロックを取得
    ''' </summary>
    Public Function CpuMaxClock(ByVal index As Integer) As Integer
        Return m_cpuMaxClock(index)
    End Function
    ''' <summary>
    '''   オペレーティングシステムを取得
    ''' </summary>
    Public ReadOnly Property OSName() As String
        Get
            Return m_osName
        End Get
    End Property
    ''' <summary>
    '''   CLRのバージョンを取得
    ''' </summary>
    Public ReadOnly Property CLRVersion() As String
        Get
            Return m_clrVersion
        End Get
    End Property

    ''' <summary>
    '''   総物理メモリを取得
    ''' </summary>
    Public ReadOnly Property TotalPhysicalMemory() As ULong
        Get
            Return m_totalPhysicalMemory
        End Get
    End Property

    ''' <summary>
    '''   利用可能物理メモリを取得
    ''' </summary>
    Public ReadOnly Property AvailablePhysicalMemory() As ULong
        Get
            Return m_availablePhysicalMemory
        End Get
    End Property

    ''' <summary>
    '''   ドライブの数を取得
    ''' </summary>
    Public ReadOnly Property DriveNum() As Integer
        Get
            Return m_driveNum
        End Get
    End Property

    ''' <summary>
    '''   ドライブ名を取得
    ''' </summary>
    Public Function DriveName(ByVal index As Integer) As String
        ' The index must be below DriveNum, and the same index selects the matching format and
        ' space figures.
        Return m_driveName(index)
    End Function

    ''' <summary>
    '''   ドライブのフォーマットを取得
    ''' </summary>
    Public Function DriveFormat(ByVal index As Integer) As String
        Return m_driveFormat(index)
    End Function

    ''' <summary>
    '''   ドライブの空き容量を取得
    ''' </summary>
    Public Function DriveFreeSpace(ByVal index As Integer) As Long
        Return m_driveFreeSpace(index)
    End Function

    ''' <summary>
    '''   ドライブの全体容量を取得
    ''' </summary>
    Public Function DriveTotalSpace(ByVal index As Integer) As Long
        Return m_driveTotalSpace(index)
    End Function
    ''' <summary>
    '''   マザーボードを取得
    ''' </summary>
    Public ReadOnly Property MotherBoardName() As String
        Get
            Return m_motherBoardName
        End Get
    End Property

    Public ReadOnly Property DataFileSize() As Integer
        Get
            Return m_dataFileSize
        End Get
    End Property

    ''' <summary>
    ''' Resets the counters and lists first, so a repeated call does not append duplicates.
    ''' </summary>
    Public Sub Check()
        ' Any failure is swallowed, which keeps the figures gathered before it and leaves the rest
        ' at their reset values.
        Try

            m_cpuNum = 0
            m_cpuName.Clear()
            m_cpuMaxClock.Clear()
            m_totalPhysicalMemory = 0
            m_availablePhysicalMemory = 0
            m_driveNum = 0
            m_driveName.Clear()
            m_driveFormat.Clear()
            m_driveFreeSpace.Clear()
            m_driveTotalSpace.Clear()
            m_motherBoardName = ""

            '   CPU
            Dim s As New System.Management.ManagementObjectSearcher("SELECT Name, MaxClockSpeed FROM Win32_Processor")
            Dim c As System.Management.ManagementObject
            For Each c In s.Get
                ' Integer.Parse throws on a missing or non-numeric clock value, and that stops the
                ' rest of Check through the empty Catch.
                Dim clock As Integer = Integer.Parse(c("MaxClockSpeed").ToString)
                m_cpuNum += 1
                m_cpuName.Add(c("Name").ToString.Trim)
                m_cpuMaxClock.Add(clock)
            Next
            '   OS
            m_osName = OSVersionDetail.GetString
            ' Falls back to the runtime's OS version string when the detailed name is blank.
            If m_osName.Trim.Length = 0 Then
                m_osName = Environment.OSVersion.VersionString
            End If
            '   CLRバージョン
            m_clrVersion = Environment.Version.ToString
            '   総物理メモリ
            m_totalPhysicalMemory = My.Computer.Info.TotalPhysicalMemory
            '   利用可能物理メモリ
            m_availablePhysicalMemory = My.Computer.Info.AvailablePhysicalMemory
            '   ドライブの情報
            For Each drive1 In System.IO.DriveInfo.GetDrives()
                '準備ができているドライブのみ取得可能
                If drive1.IsReady Then
                    ' Only ready fixed drives are counted, so removable and network drives are
                    ' skipped.
                    If drive1.DriveType = IO.DriveType.Fixed Then
                        m_driveNum = m_driveNum + 1
                        m_driveName.Add(drive1.Name)
                        m_driveFormat.Add(drive1.DriveFormat)
                        m_driveFreeSpace.Add(drive1.AvailableFreeSpace)
                        m_driveTotalSpace.Add(drive1.TotalSize)
                    End If
                End If
            Next
            s = New System.Management.ManagementObjectSearcher("SELECT Manufacturer, Product FROM Win32_BaseBoard")
            For Each c In s.Get
                ' If there are several board rows, the last one wins. BIOS version strings are
                ' then appended, each after a space.
                m_motherBoardName = c("Manufacturer").ToString.Trim & " " & c("Product").ToString.Trim
            Next
            s = New System.Management.ManagementObjectSearcher("SELECT BIOSVersion FROM Win32_BIOS")
            For Each c In s.Get
                Dim versions As String() = CType(c("BIOSVersion"), String())
                For Each v1 As String In versions
                    m_motherBoardName = m_motherBoardName & " " & v1.Trim
                Next
            Next

            Dim database As VirtualDatabaseServer = VirtualDatabaseServer.GetObject
            m_dataFileSize = CType(database.GetDatabaseFileSize, Integer)


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Rows are built in a fixed order: OS, CLR, one row per CPU, total and available memory, one
    ''' row per fixed drive, board, and database file size.
    ''' </summary>
    Public Function GetInfoList() As List(Of InfoPart)
        Dim list1 As New List(Of InfoPart)
        Dim res1 As UnitConverter.Result = Nothing

        Dim item1 As InfoPart = New InfoPart("オペレーティングシステム", Me.m_osName)
        list1.Add(item1)

        item1 = New InfoPart("CLR バージョン", Me.m_clrVersion)
        list1.Add(item1)


        '   CPU
        For i As Integer = 0 To Me.m_cpuNum - 1
            Dim str1 As String = m_cpuName(i) & " " & m_cpuMaxClock(i).ToString & "MHz"
            item1 = New InfoPart("CPU" & (i + 1).ToString, str1)
            list1.Add(item1)
        Next

        '   総物理メモリ
        res1 = UnitConverter.ByteToNaturalRep(CLng(Me.m_totalPhysicalMemory), 2)
        item1 = New InfoPart("総物理メモリ", res1.Value.ToString & res1.UnitString)
        list1.Add(item1)

        '   利用可能物理メモリ
        res1 = UnitConverter.ByteToNaturalRep(CLng(Me.m_availablePhysicalMemory), 2)
        item1 = New InfoPart("利用可能物理メモリ", res1.Value.ToString & res1.UnitString)
        list1.Add(item1)

        'ドライブの情報
        For i As Integer = 0 To Me.m_driveNum - 1
            Dim res2 As UnitConverter.Result = UnitConverter.ByteToNaturalRep(Me.m_driveFreeSpace(i), 2)
            Dim res3 As UnitConverter.Result = UnitConverter.ByteToNaturalRep(Me.m_driveTotalSpace(i), 2)
            ' Drive text gives the name and format, then free space and total size, each in the
            ' units chosen by ByteToNaturalRep.
            Dim str1 As String = m_driveName(i) + " " + Me.m_driveFormat(i) + " (" & res2.Value.ToString & res2.UnitString & "/" & res3.Value.ToString & res3.UnitString & ")"
            item1 = New InfoPart("ハードディスク" & (i + 1).ToString, str1)
            list1.Add(item1)
        Next

        '   マザーボード
        item1 = New InfoPart("マザーボード", Me.m_motherBoardName)
        list1.Add(item1)

        '   データベースファイルのサイズ
        res1 = UnitConverter.ByteToNaturalRep(CLng(Me.m_dataFileSize), 2)
        item1 = New InfoPart("データベースファイルのサイズ", res1.Value.ToString & res1.UnitString)
        list1.Add(item1)

        Return list1
    End Function

    Public NotInheritable Class InfoPart
        ''' <summary>
        '''   情報のキー
        ''' </summary>
        Public Key As String
        ''' <summary>
        '''   情報の値
        ''' </summary>
        Public Value As String

        Public Sub New(ByVal key As String, ByVal value As String)
            Me.Key = key
            Me.Value = value
        End Sub
    End Class
End Class

Public NotInheritable Class ProfileManager
    Private m_profiles As List(Of Profile)
    Private m_currentProfile As Profile

    Private Shared m_instance As ProfileManager = Nothing
    ''' <summary>
    ''' Created on first request. The profile list and the current profile are loaded once and kept.
    ''' </summary>
    Public Shared Function GetObject() As ProfileManager
        If m_instance Is Nothing Then
            m_instance = New ProfileManager()
        End If
        Return m_instance
    End Function

    Public Property CurrentProfile() As Profile
        Get
            Return m_currentProfile
        End Get
        Set(ByVal value As Profile)
            m_currentProfile = value
        End Set
    End Property

    Public ReadOnly Property Profiles() As List(Of Profile)
        Get
            Return m_profiles
        End Get
    End Property

    Public Sub New()
        Dim med As DataMediator = DataMediator.GetObject
        ' Loads only active profiles. The first one is the default, replaced by any profile whose
        ' ID equals the saved current-profile setting, and if several match, the last one wins.
        ' With no profiles, CurrentProfile stays Nothing and Correct falls back to a record length
        ' of 0.
        m_profiles = med.LoadProfiles(False) 'アクティブなものだけ取得
        If Not m_profiles Is Nothing AndAlso m_profiles.Count > 0 Then
            Dim set1 As UserSetting = UserSetting.GetObject(True)
            m_currentProfile = m_profiles(0)
            For Each p1 In m_profiles
                If p1.ID = set1.CurrentProfile Then
                    m_currentProfile = p1
                End If
            Next
        End If
    End Sub

End Class

Public Class MyMsgBox

    ''' <summary>
    ''' One error log is shared by all callers, and each ShowError appends the message to it before
    ''' displaying it.
    ''' </summary>
    Private Shared _log As New LogFile(System.IO.Path.Combine(AppFolder.GetUserPath, "Error.log"), True, False)


    Public Shared Function ShowError(ByVal msg As String) As DialogResult
        _log.Add(msg)
        Return ExtMessageBox.Show(msg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Function
    ''' <summary>
    ''' Only the exception's Message is logged and shown, not its stack trace or inner exception.
    ''' </summary>
    Public Shared Function ShowError(ByVal exception As Exception) As DialogResult
        Return ShowError(exception.Message)

    End Function

End Class
