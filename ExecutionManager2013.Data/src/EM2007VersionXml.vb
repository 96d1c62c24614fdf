''' <summary>
''' Declares three public string fields and passes the fixed root name "Export2007", file name
''' "Version.xml" and an empty string to the XmlFile base constructor.
''' </summary>
Public NotInheritable Class EM2007VersionXml
    Inherits XmlFile

    Private Const TOP_NODE As String = "Export2007"
    Private Const FILENAME As String = "Version.xml"

    'バージョン
    Public バージョン As String
    '出力日時
    Public 出力日時 As String
    '出力タイプ
    Public 出力タイプ As String

    Public Sub New()
        MyBase.New(TOP_NODE, FILENAME, "")
    End Sub
End Class
