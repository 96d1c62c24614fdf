' Holds one section record: the date, time, building and pile-number strings, 63 section slots
' each for depth, flow and blade cuts, and the empty-drilling length. Parse copies a SectionData
' into these fields. Strings have their quotes removed and are trimmed. Each number is turned into
' a string with CStr, has its quotes removed, and is parsed with TryParse; a value that fails to
' parse becomes 0 without raising an error. An exception raised while copying makes Parse return
' False, with a formatted message in LastError.
Option Strict Off
Option Explicit On
Imports TELVOTOR.Util

Public Class GiTouchPanelSecRecord

    Public 日付 As String = ""
    Public 時間 As String = ""
    Public 号棟 As String = ""
    Public 杭番 As String = ""
    'ソイルセメンテーション用
    Public 区間深度(62) As Decimal
    Public 区間流量(62) As Decimal
    Public 区間羽根切(62) As Decimal
    Public 空掘長 As Decimal = 0

    Private m_lastError As String = ""
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    Public Function Parse(ByVal s As SectionData) As Boolean
        Dim res As ResMessage = ResMessage.GetObject

        m_lastError = ""
        Try
            ' Fields assigned before an exception keep their new values even though Parse returns
            ' False.
            Me.日付 = StringProcessor.RemoveQuote(s.日付).Trim
            Me.時間 = StringProcessor.RemoveQuote(s.時間).Trim
            Me.号棟 = StringProcessor.RemoveQuote(s.号棟).Trim
            Me.杭番 = StringProcessor.RemoveQuote(s.杭番).Trim

            For i As Integer = 0 To 20
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間深度(i))), Me.区間深度(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間流量(i))), Me.区間流量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間羽根切(i))), Me.区間羽根切(i))
            Next i
            ' The empty-drilling length is parsed between the two section ranges; a value that
            ' fails to parse becomes 0.
            Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.空掘長)), Me.空掘長)
            For i As Integer = 21 To 62
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間深度(i))), Me.区間深度(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間流量(i))), Me.区間流量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.区間羽根切(i))), Me.区間羽根切(i))
            Next i
        Catch ex As Exception
            ' The resource message is used as a template, and the exception text is inserted at
            ' its placeholder.
            m_lastError = String.Format(res.GetMessage("CF_異常データ"), ex.Message)
            Return False
        End Try
        Return True
    End Function
End Class
