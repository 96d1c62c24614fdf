' Copies one automatic-operation settings source into typed fields: four depth values, plus seven
' arrays of 30 slots (indexes 0 to 29) for per-step settings. Parse removes quotes from each
' source value, then converts it. With Option Strict Off, each depth string is converted
' implicitly to Decimal, so a non-numeric depth raises an exception. Parse then returns False and
' puts a formatted message in LastError. Array slots use TryParse instead, which stores 0 when
' parsing fails and reports no error.
Option Strict Off
Option Explicit On
Imports TELVOTOR.Util

Public Class GiTouchPanelAutoOCRecord

    '自動OC
    Public 杭天部練り返し深度 As Decimal = 0
    Public 下段上端深度 As Decimal = 0
    Public 上段下端深度 As Decimal = 0
    Public 着底部練り返し深度 As Decimal = 0
    Public 工程選択(29) As Integer
    Public スラリー吐出量(29) As Decimal
    Public 基準流量(29) As Decimal
    Public 基準速度(29) As Decimal
    Public 停滞時間(29) As Decimal
    Public 羽切確保制御(29) As Integer
    Public 回転方向(29) As Integer

    Private m_lastError As String = ""
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    Public Function Parse(ByVal s As AutoOperationColumnar) As Boolean
        Dim res As ResMessage = ResMessage.GetObject

        ' Cleared on entry so that a successful parse never shows an earlier failure.
        m_lastError = ""
        Try
            ' Implicit String-to-Decimal conversion: an empty or non-numeric value raises an
            ' exception, which the Catch below handles. Depths already assigned before the failure
            ' keep their new values.
            Me.杭天部練り返し深度 = StringProcessor.RemoveQuote(CStr(s.杭天部練り返し深度)).Trim
            Me.下段上端深度 = StringProcessor.RemoveQuote(CStr(s.下段上端深度)).Trim
            Me.上段下端深度 = StringProcessor.RemoveQuote(CStr(s.上段下端深度)).Trim
            Me.着底部練り返し深度 = StringProcessor.RemoveQuote(CStr(s.着底部練り返し深度)).Trim

            For i As Integer = 0 To 29
                ' If TryParse fails, the slot becomes 0 and overwrites any earlier value, for
                ' example from a previous Parse call.
                Integer.TryParse(StringProcessor.RemoveQuote(CStr(s.工程選択(i))), Me.工程選択(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.スラリー吐出量(i))), Me.スラリー吐出量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.基準流量(i))), Me.基準流量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.基準速度(i))), Me.基準速度(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(CStr(s.停滞時間(i))), Me.停滞時間(i))
                Integer.TryParse(StringProcessor.RemoveQuote(CStr(s.羽切確保制御(i))), Me.羽切確保制御(i))
            Next i
            For i As Integer = 0 To 29
                Integer.TryParse(StringProcessor.RemoveQuote(CStr(s.回転方向(i))), Me.回転方向(i))
            Next i
        Catch ex As Exception
            ' The resource message is used as a format template, and the exception text fills its
            ' {0} placeholder.
            m_lastError = String.Format(res.GetMessage("CF_異常データ"), ex.Message)
            Return False
        End Try
        Return True
    End Function
End Class
