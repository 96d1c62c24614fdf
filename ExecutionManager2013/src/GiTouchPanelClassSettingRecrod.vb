Option Strict Off
Option Explicit On
Imports TELVOTOR.Util

''' <summary>
''' Per-class settings for 8 classes, indexes 0 to 7.
''' </summary>
Public Class GiTouchPanelClassSettingRecrod

    ''' <summary>
    ''' Each array has upper bound 7, so it holds eight entries, one per class, and Parse fills
    ''' them.
    ''' </summary>
    Public 改良長(7) As Decimal
    Public 改良長累計(7) As Decimal
    Public 貫入速度(7) As Decimal
    Public 引抜速度(7) As Decimal
    Public 貫入流量(7) As Decimal
    Public 引抜流量(7) As Decimal
    Public 貫入回転(7) As Decimal
    Public 引抜回転(7) As Decimal
    Public 添加量(7) As Decimal

    ''' <summary>
    ''' Empty after a successful Parse; after a failed one it holds the formatted message.
    ''' </summary>
    Private m_lastError As String = ""
    Public ReadOnly Property LastError() As String
        Get
            Return m_lastError
        End Get
    End Property
    ''' <summary>
    ''' Strips quotes from each of the nine string arrays in the given ClassSetting and parses them
    ''' into the matching Decimal arrays, class by class.
    ''' </summary>
    Public Function Parse(ByVal s As ClassSetting) As Boolean
        Dim res As ResMessage = ResMessage.GetObject
        Dim user As UserSetting = UserSetting.GetObject(True)

        ' Cleared first so a message from an earlier failed call does not survive a successful
        ' one.
        m_lastError = ""
        Try
            ' Any exception raised while reading a source entry for indexes 0 to 7 is caught by
            ' the Catch below.
            For i As Integer = 0 To 7
                ' Each TryParse result is ignored, so a blank or unparsable entry becomes 0 rather
                ' than an error.
                Decimal.TryParse(StringProcessor.RemoveQuote(s.改良長(i)), Me.改良長(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.改良長累計(i)), Me.改良長累計(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.貫入速度(i)), Me.貫入速度(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.引抜速度(i)), Me.引抜速度(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.貫入流量(i)), Me.貫入流量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.引抜流量(i)), Me.引抜流量(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.貫入回転(i)), Me.貫入回転(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.引抜回転(i)), Me.引抜回転(i))
                Decimal.TryParse(StringProcessor.RemoveQuote(s.添加量(i)), Me.添加量(i))
            Next i
        Catch ex As Exception
            ' Any exception returns False; entries for earlier classes keep their parsed values.
            m_lastError = String.Format(res.GetMessage("CF_異常データ"), ex.Message)
            ' Callers read LastError for the reason.
            Return False
        End Try
        ' Reached only after all eight classes were processed.
        Return True
    End Function
End Class
