''' <summary>
''' Base for data rows. It provides the invalid ID, date and time sentinel values and a CSV encoder
''' for subclasses, and defines CSV and XML hooks that do nothing by default. ToXml wraps whatever
''' nodes _toXmlMyOwn returns in a "Table" element, so a subclass overrides that hook to emit its
''' fields.
''' </summary>
Public Class Table

    Public Const INVALID_ID As Integer = -1
    Public Const INVALID_DATE As String = "2099/01/01"
    Public Const INVALID_TIME As String = "00:00:00"

    Protected _csvEncoder As New TELVOTOR.LanriVik.Common.CSVEncoderFast

    Protected Overridable Function _toXmlMyOwn(doc As Xml.XmlDocument) As List(Of Xml.XmlNode)
        Return New List(Of Xml.XmlNode)
    End Function

    Public Overridable Function ToXml(doc As Xml.XmlDocument) As Xml.XmlNode
        Dim top As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "Table", "")

        Dim lst As List(Of Xml.XmlNode) = _toXmlMyOwn(doc)
        For Each n As Xml.XmlNode In lst
            top.AppendChild(n)
        Next
        Return top
    End Function

    Public Overridable Sub FromXml(owner As Xml.XmlNode)
    End Sub

    Public Overridable Function ToCSV() As String
        Return ""
    End Function

    Public Overridable Sub FromCSV(csv As String)
    End Sub

End Class
