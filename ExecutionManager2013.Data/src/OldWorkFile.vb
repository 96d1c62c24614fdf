' Reads and writes the comma-separated pile execution log in code page 932 (Shift_JIS), and
' converts it to and from in-memory Pile and ExecutionResult objects. Each loader or
' LoadFromMemory first clears Records and fills it. Each of them except the file loaders on an I/O
' exception then runs updateSelf, which rebuilds Summary from the records. GenPile and
' GenExecutionResults only read those fields, so they reflect whatever was loaded last. SaveToFile
' writes the ITEM_ code header that LoadFromFile expects, while SaveToFileEdited writes the
' readable header that LoadFromFileEdited recognises by substring matching.
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Public NotInheritable Class OldWorkFile

    ''' <summary>
    ''' Column codes expected on the fourth line by LoadFromFile and written by SaveToFile when
    ''' friendlyColumnName is False; a header cell must equal one of them exactly after quotes and
    ''' spaces are stripped.
    ''' </summary>
    Private Const ITEM_号棟 As String = "ITEM_000001"
    Private Const ITEM_杭番 As String = "ITEM_000002"
    Private Const ITEM_日付 As String = "ITEM_000003"
    Private Const ITEM_時間 As String = "ITEM_000004"
    Private Const ITEM_深度 As String = "ITEM_000005"
    Private Const ITEM_フィード速度 As String = "ITEM_000006"
    Private Const ITEM_瞬時流量 As String = "ITEM_000007"
    Private Const ITEM_積算流量 As String = "ITEM_000008"
    Private Const ITEM_回転数 As String = "ITEM_000009"
    ''' <summary>
    ''' The code for 積算回転数 is 000011 and for 回転トルク 000010; column mapping goes by position in
    ''' COLUMNS_CSV, not by the numeric part of the code.
    ''' </summary>
    Private Const ITEM_積算回転数 As String = "ITEM_000011"
    Private Const ITEM_回転トルク As String = "ITEM_000010"
    Private Const ITEM_圧入力 As String = "ITEM_000012"
    ''' <summary>
    ''' The position of each code here is the index into the cols array that
    ''' createRecordObjFromString reads, so slot 9 is 積算回転数 and slot 10 is 回転トルク; reordering this
    ''' array requires reordering the field assignments there too.
    ''' </summary>
    Private COLUMNS_CSV As String() = { _
        ITEM_号棟, ITEM_杭番, ITEM_日付, ITEM_時間, ITEM_深度, ITEM_フィード速度, ITEM_瞬時流量, ITEM_積算流量, _
        ITEM_回転数, ITEM_積算回転数, ITEM_回転トルク, ITEM_圧入力 _
    }
    ''' <summary>
    ''' Substring groups for LoadFromFileEdited: a header cell matches a group only when it contains
    ''' every string in the group, so multi-string groups also need the unit text.
    ''' </summary>
    Private REP_号棟 As String() = {"号棟"}
    Private REP_杭番 As String() = {"杭番"}
    Private REP_日付 As String() = {"日付"}
    Private REP_時間 As String() = {"時間"}
    ''' <summary>
    ''' The unit string keeps similar names apart, for example "積算回転数 (Rev)" contains 回転数 but not
    ''' "min-1", so it does not match REP_回転数.
    ''' </summary>
    Private REP_深度 As String() = {"深度", "m"}
    Private REP_フィード速度 As String() = {"ﾌｨｰﾄﾞ速度", "cm/min"}
    Private REP_瞬時流量 As String() = {"瞬時流量", "L/min"}
    Private REP_積算流量 As String() = {"積算流量", "L"}
    Private REP_回転数 As String() = {"回転数", "min-1"}
    Private REP_積算回転数 As String() = {"積算回転数", "Rev"}
    Private REP_回転トルク As String() = {"回転トルク", "kN･m"}
    Private REP_圧入力 As String() = {"圧入力", "kN"}

    '■データソース
    Private m_header As HeaderRecord = New HeaderRecord
    ''' <summary>
    ''' Filled by the load methods and LoadFromMemory; Summary is only refreshed by those calls, so
    ''' edits made through the Records property are not reflected in Summary or GenPile until the
    ''' next load.
    ''' </summary>
    Private m_records As List(Of Record) = New List(Of Record)
    Private m_summary As SummaryRecord = New SummaryRecord
    Public ReadOnly Property Header As HeaderRecord
        Get
            Return m_header
        End Get
    End Property
    ''' <summary>
    ''' Returns the live list, not a copy; callers that add or remove records change what the save
    ''' methods and GenExecutionResults see.
    ''' </summary>
    Public ReadOnly Property Records As List(Of Record)
        Get
            Return m_records
        End Get
    End Property
    Public ReadOnly Property Summary As SummaryRecord
        Get
            Return m_summary
        End Get
    End Property

    '■初期化
    Public Sub New()

    End Sub

    '自身を更新する（必要な計算を実行する）
    Private Sub updateSelf()
        ' With no records the summary is left untouched, keeping the values from the previous load
        ' or the defaults.
        If m_records.Count > 0 Then
            With m_summary
                ' Only the first record holds a clock time; later records hold a time relative to
                ' it, which is why the end time is the first time plus the last record's time
                ' rather than the last record's time alone.
                Dim t0 As Integer = UnitConverter.TimeToSeconds(m_records(0).時刻)
                ' With a single record t1 is 0, so the end time equals the start time.
                Dim t1 As Integer = If(m_records.Count > 1, UnitConverter.TimeToSeconds(m_records(m_records.Count - 1).時刻), 0)
                .開始日 = m_records(0).日付
                .開始時間 = m_records(0).時刻
                .終了日 = m_records(m_records.Count - 1).日付
                ' For example, if TimeToSeconds gives 28800 for the first record and 930 for the
                ' last, the end time is SecondsToTime(29730); the end date is still taken directly
                ' from the last record.
                .終了時間 = UnitConverter.SecondsToTime(t0 + t1)
                .号棟 = m_records(0).号棟
                .杭番 = m_records(0).杭番
                '深度、フィード速度など、各項目の最大値を持たせる
                .深度 = Decimal.MinValue
                .フィード速度 = Decimal.MinValue
                .瞬時流量 = Decimal.MinValue
                .積算流量 = Decimal.MinValue
                .回転数 = Decimal.MinValue
                .積算回転数 = Decimal.MinValue
                .回転トルク = Decimal.MinValue
                .圧入力 = Decimal.MinValue
                For Each r As Record In m_records
                    .深度 = Math.Max(.深度, r.深度)
                    .フィード速度 = Math.Max(.フィード速度, r.フィード速度)
                    .瞬時流量 = Math.Max(.瞬時流量, r.瞬時流量)
                    .積算流量 = Math.Max(.積算流量, r.積算流量)
                    .回転数 = Math.Max(.回転数, r.回転数)
                    .積算回転数 = Math.Max(.積算回転数, r.積算回転数)
                    .回転トルク = Math.Max(.回転トルク, r.回転トルク)
                    .圧入力 = Math.Max(.圧入力, r.圧入力)
                Next
                '施工種別を特定する
                If .積算流量 > 0 Then
                    .施工種別 = Pile.施工.柱状
                Else
                    .施工種別 = Pile.施工.鋼管
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds one Record from a data line using the column indexes found on the header line;
    ''' returns Nothing for an unusable line, and the loaders then stop reading and report failure.
    ''' </summary>
    Private Function createRecordObjFromString(ByVal s As String, ByVal columns As Integer()) As Record
        Dim record As New Record()
        ' The split is a plain comma split, and each field has its quotes removed individually
        ' afterwards.
        Dim ss As String() = s.Split(","c)
        Dim rm As ResMessage = ResMessage.GetObject()
        ' Counts the codes that were found on the header line; a data line must have exactly that
        ' many fields.
        Dim colExist As Integer = 0
        For Each i As Integer In columns
            If i <> -1 Then colExist += 1
        Next
        ' A field-count mismatch returns Nothing without a message, for example when no header
        ' cell matched, colExist is 0 and every data line, which splits into at least one field,
        ' is rejected.
        If ss.Length <> colExist Then
            Return Nothing
        End If
        Try
            With record
                ' Each slot is read only if its column was found; an index that is in the header
                ' but beyond this line's fields shows the missing-item message and rejects the
                ' line.
                If columns(0) <> -1 Then
                    If columns(0) < ss.Length Then
                        .号棟 = StringProcessor.RemoveQuote(ss(columns(0))).Trim()
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(1) <> -1 Then
                    If columns(1) < ss.Length Then
                        .杭番 = StringProcessor.RemoveQuote(ss(columns(1))).Trim()
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(2) <> -1 Then
                    If columns(2) < ss.Length Then
                        .日付 = StringProcessor.RemoveQuote(ss(columns(2))).Trim()
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(3) <> -1 Then
                    If columns(3) < ss.Length Then
                        .時刻 = StringProcessor.RemoveQuote(ss(columns(3))).Trim()
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(4) <> -1 Then
                    If columns(4) < ss.Length Then
                        ' A value that does not parse leaves the field at zero, because
                        ' Decimal.TryParse sets its result to zero on failure, so bad numbers are
                        ' accepted silently.
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(4))).Trim(), .深度)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(5) <> -1 Then
                    If columns(5) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(5))).Trim(), .フィード速度)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(6) <> -1 Then
                    If columns(6) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(6))).Trim(), .瞬時流量)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(7) <> -1 Then
                    If columns(7) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(7))).Trim(), .積算流量)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(8) <> -1 Then
                    If columns(8) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(8))).Trim(), .回転数)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(9) <> -1 Then
                    If columns(9) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(9))).Trim(), .積算回転数)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                ' Slot 10 is 回転トルク because of the order in COLUMNS_CSV.
                If columns(10) <> -1 Then
                    If columns(10) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(10))).Trim(), .回転トルク)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
                If columns(11) <> -1 Then
                    If columns(11) < ss.Length Then
                        Decimal.TryParse(StringProcessor.RemoveQuote(ss(columns(11))).Trim(), .圧入力)
                    Else
                        ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                        Return Nothing
                    End If
                End If
            End With
        Catch ex As Exception
            ' An exception here, for example from the 日付 or 時刻 setters, is shown to the user and
            ' the line is rejected like any other invalid line.
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Return Nothing
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Reads a file whose column header uses the exact ITEM_ codes; returns True only when every
    ''' line was read without error.
    ''' </summary>
    Public Function LoadFromFile(ByVal filename As String, ByVal withHeader As Boolean) As Boolean
        Dim linecount As Integer = 0
        Dim cols As Integer() = New Integer(11) {}
        Dim rm As ResMessage = ResMessage.GetObject()
        If withHeader = False Then linecount = 3
        ' Records are cleared but m_header is not, so a file without header lines keeps the
        ' previous 現場名 and 担当者名.
        m_records.Clear()
        Try
            Dim bResult As Boolean = True
            ' The file is decoded with code page 932, the same encoding the save methods write.
            Using sr As New StreamReader(filename, Encoding.GetEncoding(932))
                While True
                    Dim line As String = sr.ReadLine()
                    If line Is Nothing Then Exit While
                    linecount += 1
                    If linecount < 5 Then
                        Dim ss As String() = line.Split(","c)
                        Select Case linecount
                            ' The first line is ignored whatever it contains; the save methods
                            ' write "Compact Flash" there.
                            Case 1
                                'ブランク行スキップ
                            Case 2
                                '2行目：現場
                                If ss.Length >= 2 Then
                                    ' Only the second field is used; the label in the first field
                                    ' is not checked, so files written by either save method load
                                    ' here.
                                    m_header.現場名 = StringProcessor.RemoveQuote(ss(1)).Trim()
                                Else
                                    ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    bResult = False
                                    Exit While
                                End If
                            Case 3
                                '3行目:担当
                                If ss.Length >= 2 Then
                                    m_header.担当者名 = StringProcessor.RemoveQuote(ss(1)).Trim()
                                Else
                                    ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    bResult = False
                                    Exit While
                                End If
                            ' For each expected code, the first header cell equal to it gives its
                            ' index; codes not found stay -1 and those fields keep their Record
                            ' defaults.
                            Case 4
                                'カラムのインデックスを判断する
                                For i As Integer = 0 To COLUMNS_CSV.Length - 1
                                    cols(i) = -1
                                    For j As Integer = 0 To ss.Length - 1
                                        Dim s As String = StringProcessor.RemoveQuote(ss(j)).Trim()
                                        If COLUMNS_CSV(i) = s Then
                                            cols(i) = j
                                            Exit For
                                        End If
                                    Next
                                Next
                        End Select
                    Else
                        ' The first invalid line ends the read; records added before it stay in
                        ' the list.
                        Dim newRecord As Record = createRecordObjFromString(line, cols)
                        If newRecord Is Nothing Then
                            'Invalid Data
                            bResult = False
                            Exit While
                        End If
                        m_records.Add(newRecord)
                    End If
                End While
            End Using
            ' The summary is rebuilt even when a line was rejected, so it covers only the records
            ' read before the failure.
            updateSelf()
            Return bResult
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        ' Reached only after an exception, such as a missing file; m_records has already been
        ' cleared and the summary is not rebuilt.
        Return False
    End Function

    Public Function LoadFromFileEdited(ByVal filename As String, ByVal withHeader As Boolean) As Boolean
        Dim linecount As Integer = 0
        Dim cols As Integer() = New Integer(11) {}
        Dim rm As ResMessage = ResMessage.GetObject()
        If withHeader = False Then linecount = 3
        m_records.Clear()
        Try
            Dim bResult As Boolean = True
            Using sr As New StreamReader(filename, Encoding.GetEncoding(932))
                While True
                    Dim line As String = sr.ReadLine()
                    If line Is Nothing Then Exit While
                    linecount += 1
                    If linecount < 5 Then
                        Dim ss As String() = line.Split(","c)
                        Select Case linecount
                            Case 1
                                'ブランク行スキップ
                            Case 2
                                '2行目：現場
                                If ss.Length >= 2 Then
                                    m_header.現場名 = StringProcessor.RemoveQuote(ss(1)).Trim()
                                Else
                                    ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    bResult = False
                                    Exit While
                                End If
                            Case 3
                                '3行目:担当
                                If ss.Length >= 2 Then
                                    m_header.担当者名 = StringProcessor.RemoveQuote(ss(1)).Trim()
                                Else
                                    ExtMessageBox.Show(rm.GetMessage("ImportEM2000_項目不足"), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                                    bResult = False
                                    Exit While
                                End If
                            Case 4
                                ' Each header cell is tested against every substring group in turn
                                ' and overwritten with the group's code when it matches.
                                For i As Integer = 0 To ss.Length - 1
                                    ' Once a cell is replaced by an ITEM_ code, none of the later
                                    ' groups' strings occur in it, so in practice the first
                                    ' matching group wins and the order of these checks matters.
                                    Dim isMatch As Boolean = True
                                    For j As Integer = 0 To REP_号棟.Length - 1
                                        If ss(i).IndexOf(REP_号棟(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    ' For example "号棟" becomes ITEM_000001, while "回転数 (min-1)"
                                    ' passes through the earlier groups unchanged and becomes
                                    ' ITEM_000009 further down.
                                    If isMatch Then ss(i) = ITEM_号棟
                                    isMatch = True
                                    For j As Integer = 0 To REP_杭番.Length - 1
                                        If ss(i).IndexOf(REP_杭番(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_杭番
                                    isMatch = True
                                    For j As Integer = 0 To REP_日付.Length - 1
                                        If ss(i).IndexOf(REP_日付(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_日付
                                    isMatch = True
                                    For j As Integer = 0 To REP_時間.Length - 1
                                        If ss(i).IndexOf(REP_時間(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_時間
                                    isMatch = True
                                    For j As Integer = 0 To REP_深度.Length - 1
                                        If ss(i).IndexOf(REP_深度(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_深度
                                    isMatch = True
                                    For j As Integer = 0 To REP_フィード速度.Length - 1
                                        If ss(i).IndexOf(REP_フィード速度(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_フィード速度
                                    isMatch = True
                                    For j As Integer = 0 To REP_瞬時流量.Length - 1
                                        If ss(i).IndexOf(REP_瞬時流量(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_瞬時流量
                                    isMatch = True
                                    For j As Integer = 0 To REP_積算流量.Length - 1
                                        If ss(i).IndexOf(REP_積算流量(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_積算流量
                                    isMatch = True
                                    For j As Integer = 0 To REP_回転数.Length - 1
                                        If ss(i).IndexOf(REP_回転数(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_回転数
                                    isMatch = True
                                    For j As Integer = 0 To REP_積算回転数.Length - 1
                                        If ss(i).IndexOf(REP_積算回転数(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_積算回転数
                                    isMatch = True
                                    For j As Integer = 0 To REP_回転トルク.Length - 1
                                        If ss(i).IndexOf(REP_回転トルク(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_回転トルク
                                    isMatch = True
                                    For j As Integer = 0 To REP_圧入力.Length - 1
                                        If ss(i).IndexOf(REP_圧入力(j)) < 0 Then
                                            isMatch = False
                                            Exit For
                                        End If
                                    Next
                                    If isMatch Then ss(i) = ITEM_圧入力
                                Next
                                'カラムのインデックスを判断する
                                For i As Integer = 0 To COLUMNS_CSV.Length - 1
                                    ' The translated cells are then mapped exactly as in
                                    ' LoadFromFile; cells that matched no group keep their text
                                    ' and map to nothing.
                                    cols(i) = -1
                                    For j As Integer = 0 To ss.Length - 1
                                        Dim s As String = StringProcessor.RemoveQuote(ss(j)).Trim()
                                        If COLUMNS_CSV(i) = s Then
                                            cols(i) = j
                                            Exit For
                                        End If
                                    Next
                                Next
                        End Select
                    Else
                        ' Data lines are parsed the same way as in LoadFromFile.
                        Dim newRecord As Record = createRecordObjFromString(line, cols)
                        If newRecord Is Nothing Then
                            'Invalid Data
                            bResult = False
                            Exit While
                        End If
                        m_records.Add(newRecord)
                    End If
                End While
            End Using
            updateSelf()
            Return bResult
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Writes every record with the readable column header; the file is overwritten, and True is
    ''' returned only if writing completed without an exception.
    ''' </summary>
    Public Function SaveToFileEdited(ByVal filename As String, ByVal withHeader As Boolean) As Boolean
        Try
            Using sw As New StreamWriter(filename, False, Encoding.GetEncoding(932))
                If withHeader Then
                    ' The three optional header lines match what the loaders read: a first line
                    ' they skip, then label and value pairs whose second field holds 現場名 and 担当者名.
                    sw.WriteLine(StringProcessor.AddQuote("Compact Flash"))
                    sw.WriteLine(StringProcessor.AddQuote("現場") + "," + StringProcessor.AddQuote(m_header.現場名.Trim()))
                    sw.WriteLine(StringProcessor.AddQuote("担当") + "," + StringProcessor.AddQuote(m_header.担当者名.Trim()))
                End If
                ' The whole readable header line is passed to AddQuote as a single value;
                ' LoadFromFileEdited recognises its cells by the substrings in the REP_ arrays.
                sw.WriteLine(StringProcessor.AddQuote("""号棟"",""杭番"",""日付"",""時間"",""深度 (m)"",""ﾌｨｰﾄﾞ速度 (cm/min)"",""瞬時流量 (L/min)"",""積算流量 (L)"",""回転数 (min-1)"",""積算回転数 (Rev)"",""回転トルク (kN･m)"",""圧入力 (kN)"""))
                For Each r As Record In m_records
                    ' Field order matches the header and COLUMNS_CSV; decimals are written with
                    ' ToString, so their format follows the current culture.
                    sw.Write(StringProcessor.AddQuote(r.号棟.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.杭番.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.日付.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.時刻.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.深度.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.フィード速度.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.瞬時流量.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.積算流量.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.回転数.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.積算回転数.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.回転トルク.ToString()) + ",")
                    sw.WriteLine(StringProcessor.AddQuote(r.圧入力.ToString()))
                Next
            End Using
            Return True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' CSVファイルを生成する
    ''' </summary>
    Public Function SaveToFile(ByVal filename As String, ByVal withHeader As Boolean, ByVal friendlyColumnName As Boolean) As Boolean
        ' The header line is built before the file is opened; with friendlyColumnName False it
        ' holds the ITEM_ codes that LoadFromFile matches exactly.
        Dim cols As String = ""
        If friendlyColumnName Then
            cols += StringProcessor.AddQuote("""号棟"",""杭番"",""日付"",""時間"",""深度 (m)"",""ﾌｨｰﾄﾞ速度 (cm/min)"",""瞬時流量 (L/min)"",""積算流量 (L)"",""回転数 (min-1)"",""積算回転数 (Rev)"",""回転トルク (kN･m)"",""圧入力 (kN)""")
        Else
            cols += StringProcessor.AddQuote(ITEM_号棟)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_杭番)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_日付)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_時間)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_深度)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_フィード速度)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_瞬時流量)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_積算流量)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_回転数)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_積算回転数)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_回転トルク)
            cols = cols + "," + StringProcessor.AddQuote(ITEM_圧入力)
        End If
        Try
            Using sw As New StreamWriter(filename, False, Encoding.GetEncoding(932))
                If withHeader Then
                    sw.WriteLine(StringProcessor.AddQuote("Compact Flash"))
                    ' The labels on the two header lines differ from SaveToFileEdited, but the
                    ' loaders read only the second field, so both load alike.
                    sw.WriteLine(StringProcessor.AddQuote("M1_40000011") + "," + StringProcessor.AddQuote(m_header.現場名.Trim()))
                    sw.WriteLine(StringProcessor.AddQuote("M1_40000012") + "," + StringProcessor.AddQuote(m_header.担当者名.Trim()))
                End If
                sw.WriteLine(cols)
                For Each r As Record In m_records
                    sw.Write(StringProcessor.AddQuote(r.号棟.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.杭番.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.日付.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.時刻.Trim()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.深度.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.フィード速度.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.瞬時流量.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.積算流量.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.回転数.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.積算回転数.ToString()) + ",")
                    sw.Write(StringProcessor.AddQuote(r.回転トルク.ToString()) + ",")
                    sw.WriteLine(StringProcessor.AddQuote(r.圧入力.ToString()))
                Next
            End Using
            Return True
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        Return False
    End Function

    Public Class HeaderRecord
        Public 現場名 As String = ""
        Public 住所 As String = ""
        Public 施工開始日 As String = "2099/01/01"
        Public 施工終了日 As String = "2099/01/01"
        Public 担当者名 As String = ""
        Public 備考 As String = ""
    End Class

    ''' <summary>
    ''' One data row; 日付 and 時刻 normalise whatever is assigned to them.
    ''' </summary>
    Public Class Record
        Public 号棟 As String = ""
        Public 杭番 As String = ""
        Private m_日付 As String = "2099/01/01"
        Public Property 日付 As String
            Get
                Return m_日付
            End Get
            Set(ByVal value As String)
                ' A value that DateTime.TryParse rejects leaves dt at DateTime.MinValue, so the
                ' stored date becomes 0001/01/01 rather than the default.
                Dim dt As DateTime
                DateTime.TryParse(value, dt)
                m_日付 = dt.ToString("yyyy/MM/dd")
            End Set
        End Property
        Private m_時刻 As String = "00:00:00"
        Public Property 時刻 As String
            Get
                Return m_時刻
            End Get
            Set(ByVal value As String)
                ' The time is passed through Timec and back through SecondsToTime, so it is stored
                ' in SecondsToTime's form regardless of the input's format.
                Dim t As Timec = New Timec(value)
                m_時刻 = UnitConverter.SecondsToTime(t.GetAsSeconds())
            End Set
        End Property
        Public 深度 As Decimal = 0
        Public フィード速度 As Decimal = 0
        Public 瞬時流量 As Decimal = 0
        Public 積算流量 As Decimal = 0
        Public 回転数 As Decimal = 0
        Public 積算回転数 As Decimal = 0
        Public 回転トルク As Decimal = 0
        Public 圧入力 As Decimal = 0
    End Class

    ''' <summary>
    ''' Derived by updateSelf: dates, times, 号棟 and 杭番 come from the first and last records, and
    ''' every numeric field is the maximum over all records.
    ''' </summary>
    Public Class SummaryRecord
        Public 開始日 As String = "2099/01/01"
        Public 開始時間 As String = "00:00:00"
        Public 終了日 As String = "2099/01/01"
        Public 終了時間 As String = "00:00:00"
        Public 号棟 As String = ""
        Public 杭番 As String = ""
        Public 深度 As Decimal = 0
        Public フィード速度 As Decimal = 0
        Public 瞬時流量 As Decimal = 0
        Public 積算流量 As Decimal = 0
        Public 回転数 As Decimal = 0
        Public 積算回転数 As Decimal = 0
        Public 回転トルク As Decimal = 0
        Public 圧入力 As Decimal = 0
        ''' <summary>
        ''' 柱状 is only the default; updateSelf sets it from 積算流量 whenever there is at least one
        ''' record.
        ''' </summary>
        Public 施工種別 As Pile.施工 = Pile.施工.柱状
    End Class

    ''' <summary>
    ''' Fills the header and records from a Pile and its execution results, then rebuilds the
    ''' summary; an empty list leaves no records and keeps the previous summary.
    ''' </summary>
    Public Sub LoadFromMemory(ByVal p As Pile, ByVal ers As List(Of ExecutionResult))

        '■ヘッダーの編集
        With m_header
            .現場名 = p.現場.現場名
            .住所 = p.現場.住所
            .担当者名 = p.現場.担当者名
            .施工開始日 = p.現場.施工開始日
            .施工終了日 = p.現場.施工終了日
        End With

        '■施工実績からレコードを生成する
        m_records.Clear()
        ' The records follow the order of ers, and the time rule below depends on that order.
        For i As Integer = 0 To ers.Count - 1
            Dim er As ExecutionResult = ers(i)
            Dim record As New Record()
            With record
                .号棟 = er.杭.号棟
                .杭番 = er.杭.杭番
                .日付 = er.日付
                ' Only the first record keeps its clock time; later records store the difference
                ' time, the same layout GenExecutionResults expects.
                If i = 0 Then
                    .時刻 = er.時間
                Else
                    .時刻 = er.差分時間
                End If
                .深度 = er.深度
                .フィード速度 = er.フィード速度
                .瞬時流量 = er.瞬時流量
                .積算流量 = er.積算流量
                .回転数 = er.回転数
                .積算回転数 = er.積算回転数
                .回転トルク = er.回転トルク
                .圧入力 = er.圧入力
            End With
            m_records.Add(record)
        Next

        '■規定項目の更新を自身に対して行う
        updateSelf()
    End Sub

    ''' <summary>
    ''' Builds a new Pile from the current summary, so it only carries meaningful values after a
    ''' load with at least one record.
    ''' </summary>
    Public Function GenPile() As Pile
        Dim p As New Pile()
        p.開始日 = m_summary.開始日
        p.開始時間 = m_summary.開始時間
        p.終了日 = m_summary.終了日
        p.終了時間 = m_summary.終了時間
        p.号棟 = m_summary.号棟
        p.杭番 = m_summary.杭番
        p.施工種別 = m_summary.施工種別
        Return p
    End Function

    ''' <summary>
    ''' Turns the records back into execution results, rebuilding absolute times from the first
    ''' record's time; an empty record list returns an empty list.
    ''' </summary>
    Public Function GenExecutionResults(Optional ByVal p As Pile = Nothing) As List(Of ExecutionResult)
        Dim ers As List(Of ExecutionResult) = New List(Of ExecutionResult)
        If m_records.Count > 0 Then
            ' t0 is the first record's clock time in seconds, the base for every later record's
            ' relative time.
            Dim t0 As Integer = UnitConverter.TimeToSeconds(m_records(0).時刻)
            For i As Integer = 0 To m_records.Count - 1
                Dim er As ExecutionResult = New ExecutionResult()
                Dim t1 As Integer = UnitConverter.TimeToSeconds(m_records(i).時刻)
                er.日付 = m_records(i).日付
                ' The first result gets its own time and a zero difference.
                If i = 0 Then
                    er.時間 = UnitConverter.SecondsToTime(t1)
                    er.差分時間 = UnitConverter.SecondsToTime(0)
                Else
                    ' For example, a first time of 08:00:00 and a record of 00:00:30 give 時間
                    ' 08:00:30 and 差分時間 00:00:30, assuming TimeToSeconds and SecondsToTime convert
                    ' both ways.
                    er.時間 = UnitConverter.SecondsToTime(t1 + t0)
                    er.差分時間 = m_records(i).時刻
                End If
                er.深度 = m_records(i).深度
                er.フィード速度 = m_records(i).フィード速度
                er.瞬時流量 = m_records(i).瞬時流量
                er.積算流量 = m_records(i).積算流量
                er.回転数 = m_records(i).回転数
                er.積算回転数 = m_records(i).積算回転数
                er.回転トルク = m_records(i).回転トルク
                er.圧入力 = m_records(i).圧入力
                ' The original date and time start equal to the computed ones.
                er.元日付 = er.日付
                er.元時間 = er.時間
                ' Without a Pile the results have no 杭 or 杭ID set, so the caller must attach them
                ' before using the results with a pile.
                If p IsNot Nothing Then
                    er.杭 = p
                    er.杭ID = p.杭ID
                End If
                ers.Add(er)
            Next
        End If
        Return ers
    End Function

End Class
