' Wraps a reader that turns a PileAndResults into multilayer records, and keeps those records and
' the reader's last error text and row. Call Read first, or assign Records directly; then call
' GenMultilayerDatas, which copies each record into a new MultilayerData, optionally tied to a
' pile. Read reports one of three outcomes. It returns 問題なし when nothing went wrong and 問題あり when
' the reader left error text. It returns 不明なエラー when no record list came back; this result takes
' priority over an error message.
Option Strict Off
Option Explicit On
Imports TELVOTOR.Util

Public Class GiTouchPanelMultilayerFile

    Private m_datas As PileAndResults = Nothing
    Private m_records As List(Of GiTouchPanelMultilayerRecrod) = Nothing
    Private m_lastError As String = ""
    ''' <summary>
    ''' -1 means no row is associated with the last error.
    ''' </summary>
    Private m_lastErrorRow As Integer = -1

    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    Public ReadOnly Property LastErrorRow() As Integer
        Get
            Return m_lastErrorRow
        End Get
    End Property
    Public Sub New(ByVal datas As PileAndResults)
        m_datas = datas
    End Sub
    Public Property Records() As List(Of GiTouchPanelMultilayerRecrod)
        Get
            Return m_records
        End Get
        Set(ByVal value As List(Of GiTouchPanelMultilayerRecrod))
            m_records = value
        End Set
    End Property
    Public Function Read() As ReadResult
        Dim rc As ReadResult = ReadResult.問題なし
        Dim reader As New GiTouchPanelMultilayerReader

        ' Both error fields are reset so that a clean read does not report a previous read's
        ' failure.
        m_lastError = ""
        m_lastErrorRow = -1

        m_records = reader.Read(m_datas)
        ' Trim is called on the reader's LastError, so this code expects that value to be a string
        ' and not Nothing.
        If reader.LastError.Trim.Length > 0 Then
            m_lastError = reader.LastError
            m_lastErrorRow = reader.LastErrorRow
            rc = ReadResult.問題あり
        End If
        ' This check comes after the error check, so a Nothing result replaces 問題あり with 不明なエラー. A
        ' non-Nothing list together with error text still gives 問題あり.
        If m_records Is Nothing Then
            rc = ReadResult.不明なエラー
        End If

        Return rc
    End Function
    Public Function GenMultilayerDatas(Optional ByVal p As Pile = Nothing) As List(Of MultilayerData)
        ' Returns Nothing, not an empty list, when there are no records, so callers must check for
        ' Nothing.
        If m_records Is Nothing OrElse m_records.Count = 0 Then
            Return Nothing
        End If
        ' Only the message is cleared here; LastErrorRow keeps its value from the last Read.
        m_lastError = ""
        Dim datas As New List(Of MultilayerData)

        For Each src As GiTouchPanelMultilayerRecrod In m_records
            Dim data As New MultilayerData
            ' Without a pile, 杭 and 杭ID keep whatever defaults MultilayerData gives them.
            If Not p Is Nothing Then
                data.杭 = p
                data.杭ID = p.杭ID
            End If
            data.FLAG_ダブリングの有無 = src.FLAG_ダブリングの有無
            data.FLAG_空掘の有無 = src.FLAG_空掘の有無
            data.基準_計算結果 = src.基準_計算結果
            data.基準_羽根回数 = src.基準_羽根回数
            data.基準_羽根枚数 = src.基準_羽根枚数
            data.先端処理_基準_計算結果 = src.先端処理_基準_計算結果
            data.先端処理_基準_羽根回数 = src.先端処理_基準_羽根回数
            data.先端処理_基準_羽根枚数 = src.先端処理_基準_羽根枚数
            data.先端処理_実績_計算結果 = src.先端処理_実績_計算結果
            data.先端処理_実績_羽根回数 = src.先端処理_実績_羽根回数
            data.先端処理_実績_羽根枚数 = src.先端処理_実績_羽根枚数
            For j As Integer = 0 To 4
                data.着底判定_実施深度(j) = src.着底判定_実施深度(j)
                data.着底判定_実施速度(j) = src.着底判定_実施速度(j)
                data.着底判定_実施回転トルク(j) = src.着底判定_実施回転トルク(j)
            Next j
            ' Copies 150 step entries by index, so every array on both sides must hold at least
            ' 150 elements.
            For j As Integer = 0 To 149
                data.工程(j) = src.工程(j)
                data.深度(j) = src.深度(j)
                data.昇降速度(j) = src.昇降速度(j)
                data.実施流量毎m(j) = src.実施流量毎m(j)
                data.実施羽切回数毎m(j) = src.実施羽切回数毎m(j)
                data.回転トルク(j) = src.回転トルク(j)
                data.圧入力(j) = src.圧入力(j)
            Next j
            datas.Add(data)
        Next
        Return datas
    End Function
    Public Enum ReadResult
        問題なし
        問題あり
        不明なエラー
    End Enum
End Class
