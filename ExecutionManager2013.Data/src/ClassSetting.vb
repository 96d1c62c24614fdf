' Holds one pile's layered construction settings as nine parallel Decimal arrays with one value
' per layer, and converts them to and from XML and CSV. XML output puts the base Table nodes
' first, then one element per array whose text is that array's values joined as a CSV line;
' FromXml reads those elements back by name, index by index. CSV output instead interleaves the
' arrays layer by layer, and FromCSV reads them back in that same order. Clone gives separate
' arrays but shares the 杭 reference.
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' 階層設定データクラス
''' </summary>
''' <remarks></remarks>
Public Class ClassSetting
    Inherits Table

    Implements ICloneable


    ''' <summary>
    ''' Used as an upper bound, so each array below has eight elements, indices 0 to 7, and every
    ''' loop runs 0 To ITEMS_NUM to cover them all.
    ''' </summary>
    Public Const ITEMS_NUM As Integer = 7
    Public 杭 As Pile = Nothing
    Public 杭ID As Long = -1
    Public 階層設定ID As Long = -1
    Public 改良長(ITEMS_NUM) As Decimal
    Public 改良長累計(ITEMS_NUM) As Decimal
    Public 貫入速度(ITEMS_NUM) As Decimal
    Public 引抜速度(ITEMS_NUM) As Decimal
    Public 貫入流量(ITEMS_NUM) As Decimal
    Public 引抜流量(ITEMS_NUM) As Decimal
    Public 貫入回転(ITEMS_NUM) As Decimal
    Public 引抜回転(ITEMS_NUM) As Decimal
    Public 添加量(ITEMS_NUM) As Decimal


#Region "すべてのクラスで共通化するもの"
    ''' <summary>
    ''' 要素の名前（ToXml用）
    ''' </summary>
    Public ELEMENT_NAME As String = "階層設定データ"
#End Region


    ''' <summary>
    ''' The new instance already has its own arrays, and values are copied into them element by
    ''' element, so changing a layer in the clone leaves the original untouched; 杭 stays the same
    ''' object in both.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim ret As New ClassSetting

        With ret
            .杭 = 杭
            .杭ID = 杭ID
            .階層設定ID = 階層設定ID

            For n As Integer = 0 To ITEMS_NUM
                .改良長(n) = 改良長(n)
                .改良長累計(n) = 改良長累計(n)
                .貫入速度(n) = 貫入速度(n)
                .引抜速度(n) = 引抜速度(n)
                .貫入流量(n) = 貫入流量(n)
                .引抜流量(n) = 引抜流量(n)
                .貫入回転(n) = 貫入回転(n)
                .引抜回転(n) = 引抜回転(n)
                .添加量(n) = 添加量(n)
            Next
        End With

        Return ret
    End Function


    ''' <summary>
    ''' Returns the base class nodes first, then nine elements in a fixed order, each holding one
    ''' array as a CSV line of eight values; FromXml looks them up by element name, so their order
    ''' is not relied on when reading.
    ''' </summary>
    Protected Overrides Function _toXmlMyOwn(ByVal doc As Xml.XmlDocument) As List(Of Xml.XmlNode)
        Dim ret As New List(Of Xml.XmlNode)

        ret.AddRange(MyBase._toXmlMyOwn(doc))   'XXX:親クラスの分

        Dim node As Xml.XmlNode

        node = doc.CreateNode(Xml.XmlNodeType.Element, "改良長", "")
        node.InnerText = EncodeItems(改良長)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "改良長累計", "")
        node.InnerText = EncodeItems(改良長累計)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "貫入速度", "")
        node.InnerText = EncodeItems(貫入速度)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "引抜速度", "")
        node.InnerText = EncodeItems(引抜速度)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "貫入流量", "")
        node.InnerText = EncodeItems(貫入流量)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "引抜流量", "")
        node.InnerText = EncodeItems(引抜流量)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "貫入回転", "")
        node.InnerText = EncodeItems(貫入回転)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "引抜回転", "")
        node.InnerText = EncodeItems(引抜回転)
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "添加量", "")
        node.InnerText = EncodeItems(添加量)
        ret.Add(node)

        Return ret
    End Function


    ''' <summary>
    ''' Writes every element of the array, so the line always has as many fields as the array has
    ''' elements, eight for the arrays here.
    ''' </summary>
    Private Shared Function EncodeItems(ByVal items() As Decimal) As String
        Dim ls As New List(Of String)
        For Each v As Decimal In items
            ls.Add(v.ToString())
        Next
        Return CSVEncoder.Encode(ls)
    End Function


    ''' <summary>
    ''' Decodes the whole text and parses field n into value. If the text has n or fewer fields,
    ''' value is left as it was; if the field exists but is not a number, TryParse sets value to 0.
    ''' For example, text "1.5,2" with n=1 gives 2, and with n=5 leaves value alone.
    ''' </summary>
    Private Shared Sub DecodeItem(ByVal text As String, ByVal n As Integer, ByRef value As Decimal)
        Dim ls As List(Of String) = CSVEncoder.Decode(text)
        If n < ls.Count Then Decimal.TryParse(ls(n).Trim(), value)
    End Sub


    ''' <summary>
    ''' The base class fields and the nine arrays end up as sibling children of this one element.
    ''' </summary>
    Public Overrides Function ToXml(ByVal doc As Xml.XmlDocument) As Xml.XmlNode
        Dim ret As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, ELEMENT_NAME, "")

        For Each node As Xml.XmlNode In _toXmlMyOwn(doc)
            ret.AppendChild(node)
        Next

        Return ret
    End Function


    Public Overrides Sub FromXml(owner As Xml.XmlNode)
        Dim nd As Xml.XmlNode

        MyBase.FromXml(owner)

        ' Each element of each array is decoded from its own named node. A missing node leaves
        ' that whole array unchanged, and a node's CSV text is decoded again for each index.
        For n As Integer = 0 To ITEMS_NUM
            nd = owner.SelectSingleNode("改良長")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 改良長(n))
            End If
            nd = owner.SelectSingleNode("改良長累計")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 改良長累計(n))
            End If
            nd = owner.SelectSingleNode("貫入速度")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 貫入速度(n))
            End If
            nd = owner.SelectSingleNode("引抜速度")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 引抜速度(n))
            End If
            nd = owner.SelectSingleNode("貫入流量")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 貫入流量(n))
            End If
            nd = owner.SelectSingleNode("引抜流量")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 引抜流量(n))
            End If
            nd = owner.SelectSingleNode("貫入回転")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 貫入回転(n))
            End If
            nd = owner.SelectSingleNode("引抜回転")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 引抜回転(n))
            End If
            nd = owner.SelectSingleNode("添加量")
            If nd IsNot Nothing Then
                DecodeItem(nd.InnerText, n, 添加量(n))
            End If
        Next
    End Sub


    ''' <summary>
    ''' Emits the nine values of layer 0, then those of layer 1, and so on, giving 72 fields. Field
    ''' n*9+k is array k of layer n in the order listed, and FromCSV relies on this layout.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim ret As New List(Of String)

        For n As Integer = 0 To ITEMS_NUM
            ret.Add(改良長(n).ToString())
            ret.Add(改良長累計(n).ToString())
            ret.Add(貫入速度(n).ToString())
            ret.Add(引抜速度(n).ToString())
            ret.Add(貫入流量(n).ToString())
            ret.Add(引抜流量(n).ToString())
            ret.Add(貫入回転(n).ToString())
            ret.Add(引抜回転(n).ToString())
            ret.Add(添加量(n).ToString())
        Next

        Return CSVEncoder.Encode(ret)
    End Function


    Public Overrides Sub FromCSV(csv As String)
        Dim ls As List(Of String)
        Dim total As Integer
        Dim cnt As Integer

        MyBase.FromCSV(csv)
        ls = CSVEncoder.Decode(csv)
        total = ls.Count

        ' One running counter walks the fields nine per layer, so layer 2's 引抜速度 is field 21
        ' (2*9+3). Fields past the end leave values unchanged, and a field that is not a number
        ' sets its value to 0.
        cnt = 0
        For n As Integer = 0 To ITEMS_NUM
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 改良長(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 改良長累計(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 貫入速度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 引抜速度(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 貫入流量(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 引抜流量(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 貫入回転(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 引抜回転(n))
            cnt += 1
            If cnt < total Then Decimal.TryParse(ls(cnt).Trim(), 添加量(n))
            cnt += 1
        Next
    End Sub
End Class
