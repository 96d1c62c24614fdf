' Holds the database version, character set and type, with defaults for a 2013-type SJIS database,
' and overwrites them from a key/value dictionary.
Imports TELVOTOR.LanriVik.Control

Public NotInheritable Class SysSetting
    Inherits Table

    Public Const Charset_SJIS As String = "SJIS_0208"
    Public Const Charset_UTF8 As String = "UTF8"

    Public DBVersion As String = "1.1.1.0"
    Public DBCharset As String = Charset_SJIS
    Public DBType As String = "2013"

    Public Sub LoadFromPair(dic As Dictionary(Of String, String))
        For Each kvp As KeyValuePair(Of String, String) In dic
            Try
                ' Keys other than the three known ones are ignored, and absent keys keep their
                ' defaults. Each entry has its own Try, so an error is shown and the loop
                ' continues with the next key.
                Select Case kvp.Key
                    Case "DBVersion"
                        DBVersion = kvp.Value
                    Case "DBCharset"
                        DBCharset = kvp.Value
                    Case "DBType"
                        DBType = kvp.Value
                End Select
            Catch ex As Exception
                ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
    End Sub
End Class
