' Loads class setting records from a PileAndResults through GiTouchPanelClassSettingReader and
' turns each one into a ClassSetting. Read must run, or Records be assigned, before
' GenClassSetting, which works only from the stored records. LastError and LastErrorRow hold the
' reader's report from the latest Read.
Option Explicit On
Public Class GiTouchPanelClassSettingFile

    Public Enum ReadResult
        問題なし
        問題あり
        不明なエラー
    End Enum

    Private m_datas As PileAndResults = Nothing
    Private m_records As System.Collections.Generic.List(Of GiTouchPanelClassSettingRecrod) = Nothing

    Private m_lastError As String = ""
    Private m_lastErrorRow As Integer = -1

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

    Public Sub New(datas As PileAndResults)
        m_datas = datas
    End Sub

    Public Property Records As System.Collections.Generic.List(Of GiTouchPanelClassSettingRecrod)
        Get
            Return m_records
        End Get
        Set(value As System.Collections.Generic.List(Of GiTouchPanelClassSettingRecrod))
            m_records = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 問題あり when the reader left a non-blank LastError, and 不明なエラー when it returned
    ''' Nothing, which overrides 問題あり. The stored records are replaced even when an error is
    ''' reported.
    ''' </summary>
    Public Function Read() As ReadResult
        Dim result As ReadResult = ReadResult.問題なし

        Dim reader As GiTouchPanelClassSettingReader = New GiTouchPanelClassSettingReader()

        m_lastError = ""
        m_lastErrorRow = -1
        m_records = reader.Read(m_datas)

        If (reader.LastError.Trim.Length > 0) Then
            m_lastError = reader.LastError
            m_lastErrorRow = reader.LastErrorRow
            result = ReadResult.問題あり
        End If
        If (m_records Is Nothing) Then
            result = ReadResult.不明なエラー
        End If

        Return result
    End Function

    ''' <summary>
    ''' Returns Nothing, not an empty list, when there are no records; otherwise one ClassSetting
    ''' per record in the same order, each tied to p when one is given.
    ''' </summary>
    Public Function GenClassSetting(Optional p As Pile = Nothing) As System.Collections.Generic.List(Of ClassSetting)
        Dim result As System.Collections.Generic.List(Of ClassSetting) = Nothing
        If ((m_records Is Nothing) OrElse (m_records.Count = 0)) Then
            result = Nothing
        Else
            ' Only the message is cleared here; LastErrorRow keeps the value left by Read.
            m_lastError = ""

            result = New System.Collections.Generic.List(Of ClassSetting)

            Dim record As GiTouchPanelClassSettingRecrod
            For Each record In m_records
                Dim cs As ClassSetting = New ClassSetting()

                If (p IsNot Nothing) Then
                    cs.杭 = p
                    cs.杭ID = p.杭ID
                End If

                ' The post-tested loop copies indexes 0 through 7, eight entries in all, so every
                ' array on both sides must hold at least eight elements or the indexing throws.
                Dim i As Integer = 0
                Do
                    cs.改良長(i) = record.改良長(i)
                    cs.改良長累計(i) = record.改良長累計(i)
                    cs.貫入速度(i) = record.貫入速度(i)
                    cs.引抜速度(i) = record.引抜速度(i)
                    cs.貫入流量(i) = record.貫入流量(i)
                    cs.引抜流量(i) = record.引抜流量(i)
                    cs.貫入回転(i) = record.貫入回転(i)
                    cs.引抜回転(i) = record.引抜回転(i)
                    cs.添加量(i) = record.添加量(i)

                    i += 1
                Loop While (i <= 7)

                result.Add(cs)
            Next
        End If

        Return result
    End Function
End Class
