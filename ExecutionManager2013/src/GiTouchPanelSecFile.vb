' Reads section records for a pile through a reader, and records the reader's last error and error
' row. It then builds one SectionData from the first record only; any further records are ignored.
' Read decides its outcome the same way as the multilayer wrapper: a Nothing list gives 不明なエラー
' even when error text is present. GenSectionData returns Nothing until records exist, either from
' Read or from assigning Records. The 63 section slots are copied in two ranges with 空掘長 between
' them; the copies are independent, so the split does not change the result.
Option Strict Off
Option Explicit On

Public Class GiTouchPanelSecFile

    Private m_datas As PileAndResults = Nothing
    Private m_records As List(Of GiTouchPanelSecRecord) = Nothing
    Private m_lastError As String = ""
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
    Public Property Records() As List(Of GiTouchPanelSecRecord)
        Get
            Return m_records
        End Get
        Set(ByVal value As List(Of GiTouchPanelSecRecord))
            m_records = value
        End Set
    End Property
    Public Function Read() As ReadResult
        Dim rc As ReadResult = ReadResult.問題なし
        Dim reader As New GiTouchPanelSecReader

        m_lastError = ""
        m_lastErrorRow = -1

        m_records = reader.Read(m_datas)
        If reader.LastError.Trim.Length > 0 Then
            m_lastError = reader.LastError
            m_lastErrorRow = reader.LastErrorRow
            rc = ReadResult.問題あり
        End If
        If m_records Is Nothing Then
            rc = ReadResult.不明なエラー
        End If

        Return rc
    End Function
    Public Function GenSectionData(Optional ByVal p As Pile = Nothing) As SectionData
        ' Only m_records(0) is read, so with two or more records every record after the first is
        ' dropped.
        If Not m_records Is Nothing AndAlso m_records.Count > 0 Then
            Dim hole As New SectionData
            m_lastError = ""
            ' Without a pile, 杭 and 杭ID keep SectionData's defaults.
            If Not p Is Nothing Then
                hole.杭 = p
                hole.杭ID = p.杭ID
            End If
            hole.日付 = m_records(0).日付
            hole.時間 = m_records(0).時間
            hole.号棟 = m_records(0).号棟
            hole.杭番 = m_records(0).杭番

            For i As Integer = 0 To 20
                hole.区間深度(i) = m_records(0).区間深度(i)
                hole.区間流量(i) = m_records(0).区間流量(i)
                hole.区間羽根切(i) = m_records(0).区間羽根切(i)
            Next i
            hole.空掘長 = m_records(0).空掘長
            ' Indexes 21 to 62 complete the 63 slots; together with the first loop every slot from
            ' 0 to 62 is copied.
            For i As Integer = 21 To 62
                hole.区間深度(i) = m_records(0).区間深度(i)
                hole.区間流量(i) = m_records(0).区間流量(i)
                hole.区間羽根切(i) = m_records(0).区間羽根切(i)
            Next i
            Return hole
        Else
            Return Nothing
        End If
    End Function
    Public Enum ReadResult
        問題なし
        問題あり
        不明なエラー
    End Enum
End Class
