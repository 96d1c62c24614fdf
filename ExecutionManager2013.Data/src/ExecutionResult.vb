' Represents one row of the 施工管理 CSV data and converts it between fields, XML and CSV. _toXmlMyOwn
' adds one element per measured field after the base class's elements, ToXml wraps them in an
' ELEMENT_NAME element, and FromXml reads the same element names back. ToCSV writes 25 values in a
' fixed order that FromCSV reads back by column index, so the two lists must change together. Both
' readers let the base class read first, and a missing element or column leaves a field at its
' current value.
Option Explicit On
''' <summary>
''' 施工管理CSVファイルに保管されているデータ１行に対応するデータ構造
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class ExecutionResult
    Inherits Table
    Implements ICloneable

    ''' <summary>
    ''' Neither XML nor CSV carries this field here; only Clone passes it on to the copy.
    ''' </summary>
    Public 杭 As Pile = Nothing
    ''' <summary>
    ''' 杭ID and 施工データID default to -1 and, like 杭, are carried only by Clone in this class.
    ''' </summary>
    Public 杭ID As Long = -1
    Public 施工データID As Long = -1
    ''' <summary>
    ''' 日付 : YYYY/MM/DD
    ''' </summary>
    ''' <remarks></remarks>
    Public 日付 As String = INVALID_DATE

    ''' <summary>
    ''' 時刻 : hh:mm:ss
    ''' </summary>
    ''' <remarks></remarks>
    Public 時間 As String = INVALID_TIME

    ''' <summary>
    ''' 施工開始時刻からの経過時間
    ''' </summary>
    ''' <remarks></remarks>
    Public 差分時間 As String = INVALID_TIME

    ''' <summary>
    '''  深度
    ''' </summary>
    ''' <remarks></remarks>
    Public 深度 As Decimal = 0

    ''' <summary>
    ''' フィード速度
    ''' </summary>
    ''' <remarks></remarks>
    Public フィード速度 As Decimal = 0

    ''' <summary>
    ''' 瞬時流量
    ''' </summary>
    ''' <remarks></remarks>
    Public 瞬時流量 As Decimal = 0

    ''' <summary>
    ''' 積算流量
    ''' </summary>
    ''' <remarks></remarks>
    Public 積算流量 As Decimal = 0

    ''' <summary>
    ''' 回転数 : 1次
    ''' </summary>
    ''' <remarks></remarks>
    Public 回転数 As Decimal = 0

    ''' <summary>
    ''' 積算回転数 : 一次
    ''' </summary>
    ''' <remarks></remarks>
    Public 積算回転数 As Decimal = 0

    ''' <summary>
    ''' 回転トルク：一次
    ''' </summary>
    ''' <remarks></remarks>
    Public 回転トルク As Decimal = 0

    ''' <summary>
    ''' 単位 : t
    ''' </summary>
    ''' <remarks></remarks>
    Public 圧入力 As Decimal = 0

    ''' <summary>
    ''' CSVファイルの日付
    ''' </summary>
    ''' <remarks></remarks>
    Public 元日付 As String = INVALID_DATE

    ''' <summary>
    ''' CSVファイルの時刻
    ''' </summary>
    ''' <remarks></remarks>
    Public 元時間 As String = INVALID_TIME

    ''' <summary>
    ''' 電流
    ''' </summary>
    ''' <remarks></remarks>
    Public 電流 As Decimal = 0

    ''' <summary>
    ''' 各種フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Public 各種フラグ As Integer = 0
    ''' <summary>
    ''' 単位 : m3/min
    ''' </summary>
    ''' <remarks></remarks>
    Public 瞬時流量2 As Decimal = 0

    ''' <summary>
    ''' 単位: m3
    ''' </summary>
    ''' <remarks></remarks>
    Public 積算流量2 As Decimal = 0


    ''' <summary>
    ''' 回転数 : 2次
    ''' </summary>
    ''' <remarks></remarks>
    Public 回転数2 As Decimal = 0

    ''' <summary>
    ''' 積算回転数 : 2次
    ''' </summary>
    ''' <remarks></remarks>
    Public 積算回転数2 As Decimal = 0

    ''' <summary>
    ''' 回転トルク：2次
    ''' </summary>
    ''' <remarks></remarks>
    Public 回転トルク2 As Decimal = 0

    ''' <summary>
    ''' {floor, wall}
    ''' </summary>
    ''' <remarks></remarks>
    Public 種別 As Integer = 施工部分種別.底部

    Public 現場名 As String = ""

    ''' <summary>
    ''' 区間施工時間, 区間施工距離 and 区間施工速度 are stored values; nothing in this class derives one from the
    ''' others.
    ''' </summary>
    Public 区間施工時間 As Decimal = 0

    Public 区間施工距離 As Decimal = 0

    ''' <summary>
    ''' m/min
    ''' </summary>
    ''' <remarks></remarks>
    Public 区間施工速度 As Decimal = 0

    ''' <summary>
    ''' This is an instance field, not a constant, so ToXml names the element from each object's own
    ''' value. FromXml does not check the element name.
    ''' </summary>
    Public ELEMENT_NAME As String = "施工データ"
    ''' <summary>
    ''' These are the values kept in the Integer field 種別, stored as the digits 0 or 1 in XML and
    ''' CSV. CInt and Integer.TryParse accept any other integer unchanged.
    ''' </summary>
    Public Enum 施工部分種別
        底部 = 0
        壁部 = 1
    End Enum

    Public _区間指定積算流量 As String = ""
    Public _区間指定積算回転数 As String = ""
    ''' <summary>
    ''' Assigns the fields to a new instance one by one. A field added to the class must also be
    ''' added here, or the copy keeps that field's default.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim elm As New ExecutionResult
        With Me
            elm.杭 = .杭
            elm.杭ID = .杭ID
            elm.施工データID = .施工データID
            elm.日付 = .日付
            elm.時間 = .時間
            elm.差分時間 = .差分時間
            elm.深度 = .深度
            elm.フィード速度 = .フィード速度
            elm.瞬時流量 = .瞬時流量
            elm.積算流量 = .積算流量
            elm.回転数 = .回転数
            elm.積算回転数 = .積算回転数
            elm.回転トルク = .回転トルク
            elm.圧入力 = .圧入力
            elm.電流 = .電流
            elm.元日付 = .元日付
            elm.元時間 = .元時間
            elm.各種フラグ = .各種フラグ
            elm.瞬時流量2 = .瞬時流量2
            elm.積算流量2 = .積算流量2
            elm.回転数2 = .回転数2
            elm.積算回転数2 = .積算回転数2
            elm.回転トルク2 = .回転トルク2

            elm.種別 = .種別
            elm.現場名 = .現場名
            elm.区間施工時間 = .区間施工時間
            elm.区間施工距離 = .区間施工距離
            elm.区間施工速度 = .区間施工速度

        End With
        Return elm
    End Function

    Protected Overrides Function _toXmlMyOwn(doc As Xml.XmlDocument) As List(Of Xml.XmlNode)
        Dim lst As New List(Of Xml.XmlNode)
        ' The base nodes come first, followed by the 25 below. FromXml finds elements by name, so
        ' their order here does not affect reading back.
        lst.AddRange(MyBase._toXmlMyOwn(doc))
        Dim child As Xml.XmlNode
        child = doc.CreateNode(Xml.XmlNodeType.Element, "日付", "")
        child.InnerText = 日付
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "時間", "")
        child.InnerText = 時間
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "差分時間", "")
        child.InnerText = 差分時間
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "深度", "")
        ' Decimal.ToString uses the current culture, the same culture CDec uses in FromXml.
        child.InnerText = 深度.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "フィード速度", "")
        child.InnerText = フィード速度.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "瞬時流量", "")
        child.InnerText = 瞬時流量.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "積算流量", "")
        child.InnerText = 積算流量.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "回転数", "")
        child.InnerText = 回転数.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "積算回転数", "")
        child.InnerText = 積算回転数.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "回転トルク", "")
        child.InnerText = 回転トルク.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "圧入力", "")
        child.InnerText = 圧入力.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "元日付", "")
        child.InnerText = 元日付.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "元時間", "")
        child.InnerText = 元時間.ToString
        lst.Add(child)


        child = doc.CreateNode(Xml.XmlNodeType.Element, "電流", "")
        child.InnerText = 電流.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "各種フラグ", "")
        child.InnerText = 各種フラグ.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "瞬時流量2", "")
        child.InnerText = 瞬時流量2.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "積算流量2", "")
        child.InnerText = 積算流量2.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "回転数2", "")
        child.InnerText = 回転数2.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "積算回転数2", "")
        child.InnerText = 積算回転数2.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "回転トルク2", "")
        child.InnerText = 回転トルク2.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "種別", "")
        child.InnerText = 種別.ToString
        lst.Add(child)


        child = doc.CreateNode(Xml.XmlNodeType.Element, "現場名", "")
        child.InnerText = 現場名.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "区間施工時間", "")
        child.InnerText = 区間施工時間.ToString
        lst.Add(child)

        child = doc.CreateNode(Xml.XmlNodeType.Element, "区間施工距離", "")
        child.InnerText = 区間施工距離.ToString
        lst.Add(child)


        child = doc.CreateNode(Xml.XmlNodeType.Element, "区間施工速度", "")
        child.InnerText = 区間施工速度.ToString
        lst.Add(child)


        Return lst
    End Function

    Public Overrides Function ToXml(doc As Xml.XmlDocument) As Xml.XmlNode
        Dim node As Xml.XmlNode
        node = doc.CreateNode(Xml.XmlNodeType.Element, ELEMENT_NAME, "")
        Dim lst As List(Of Xml.XmlNode) = _toXmlMyOwn(doc)
        For Each child As Xml.XmlNode In lst
            node.AppendChild(child)
        Next
        Return node
    End Function

    Public Overrides Sub FromXml(owner As Xml.XmlNode)
        ' The base class reads its own elements first. Each lookup below takes the first child
        ' element with that name and trims surrounding whitespace.
        MyBase.FromXml(owner)
        Dim node As Xml.XmlNode = owner.SelectSingleNode("日付")
        If node IsNot Nothing Then
            日付 = node.InnerText.Trim
        End If
        node = owner.SelectSingleNode("時間")
        If node IsNot Nothing Then
            時間 = node.InnerText.Trim
        End If
        node = owner.SelectSingleNode("差分時間")
        If node IsNot Nothing Then
            差分時間 = node.InnerText.Trim
        End If

        ' CDec throws on text that is not a number, including an empty element. Unlike FromCSV, a
        ' bad value stops the read partway, with the earlier fields already set.
        node = owner.SelectSingleNode("深度")
        If node IsNot Nothing Then
            深度 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("フィード速度")
        If node IsNot Nothing Then
            フィード速度 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("瞬時流量")
        If node IsNot Nothing Then
            瞬時流量 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("積算流量")
        If node IsNot Nothing Then
            積算流量 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("回転数")
        If node IsNot Nothing Then
            回転数 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("積算回転数")
        If node IsNot Nothing Then
            積算回転数 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("回転トルク")
        If node IsNot Nothing Then
            回転トルク = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("圧入力")
        If node IsNot Nothing Then
            圧入力 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("元日付")
        If node IsNot Nothing Then
            元日付 = node.InnerText.Trim
        End If
        node = owner.SelectSingleNode("元時間")
        If node IsNot Nothing Then
            元時間 = node.InnerText.Trim
        End If

        node = owner.SelectSingleNode("電流")
        If node IsNot Nothing Then
            電流 = CDec(node.InnerText.Trim)
        End If
        ' 各種フラグ and 種別 are read with CInt, so fractional text is rounded rather than rejected.
        node = owner.SelectSingleNode("各種フラグ")
        If node IsNot Nothing Then
            各種フラグ = CInt(node.InnerText.Trim)
        End If

        node = owner.SelectSingleNode("瞬時流量2")
        If node IsNot Nothing Then
            瞬時流量2 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("積算流量2")
        If node IsNot Nothing Then
            積算流量2 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("回転数2")
        If node IsNot Nothing Then
            回転数2 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("積算回転数2")
        If node IsNot Nothing Then
            積算回転数2 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("回転トルク2")
        If node IsNot Nothing Then
            回転トルク2 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("種別")
        If node IsNot Nothing Then
            種別 = CInt(node.InnerText.Trim)
        End If

        node = owner.SelectSingleNode("現場名")
        If node IsNot Nothing Then
            現場名 = node.InnerText.Trim
        End If
        node = owner.SelectSingleNode("区間施工時間")
        If node IsNot Nothing Then
            区間施工時間 = CDec(node.InnerText.Trim)
        End If
        node = owner.SelectSingleNode("区間施工距離")
        If node IsNot Nothing Then
            区間施工距離 = CDec(node.InnerText.Trim)
        End If

        node = owner.SelectSingleNode("区間施工速度")
        If node IsNot Nothing Then
            区間施工速度 = CDec(node.InnerText.Trim)
        End If


    End Sub
    ''' <summary>
    ''' This order must match the index order in FromCSV: 日付 is column 0, 元日付 is 11, 種別 is 20 and
    ''' 区間施工速度 is 24.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        ' 種別 and the Decimal values enter the String array through implicit conversion. This file
        ' allows that because it does not set Option Strict On.
        Dim strs() As String = {日付, 時間, 差分時間,
            深度.ToString, フィード速度.ToString,
            瞬時流量.ToString, 積算流量.ToString,
            回転数.ToString, 積算回転数.ToString,
            回転トルク.ToString, 圧入力.ToString,
            元日付, 元時間,
            電流.ToString,
            各種フラグ.ToString,
            瞬時流量2.ToString, 積算流量2.ToString,
            回転数2.ToString, 積算回転数2.ToString,
            回転トルク2.ToString,
            種別,
            現場名,
            区間施工時間,
            区間施工距離,
            区間施工速度}
        ' Encoding goes through the inherited _csvEncoder, while FromCSV decodes with the shared
        ' CSVEncoder.Decode.
        Return _csvEncoder.Encode(strs)
    End Function

    Public Overrides Sub FromCSV(csv As String)
        ' The base class parses the same line first. This method then decodes it again and starts
        ' at column 0, so both see the whole row.
        MyBase.FromCSV(csv)
        Dim data As List(Of String) = TELVOTOR.LanriVik.Common.CSVEncoder.Decode(csv)
        ' A column is read only while idx < maxc, so a short row leaves later fields as they were.
        ' A 13-column row fills 日付 through 元時間 (columns 0 to 12) and leaves 電流 onward untouched.
        ' Columns past 24 are ignored.
        Dim maxc As Integer = data.Count
        Dim idx As Integer = 0
        If idx < maxc Then
            日付 = data(idx).Trim
        End If
        ' idx advances after every guard, whether or not the column existed, which keeps each
        ' field tied to its fixed column.
        idx += 1
        If idx < maxc Then
            時間 = data(idx).Trim
        End If
        idx += 1
        If idx < maxc Then
            差分時間 = data(idx).Trim
        End If

        idx += 1
        If idx < maxc Then
            ' Decimal.TryParse sets the field to 0 when the text is not a number, so an empty or
            ' bad column clears the old value instead of keeping it. Parsing uses the current
            ' culture.
            Decimal.TryParse(data(idx).Trim, 深度)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, フィード速度)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 瞬時流量)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 積算流量)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 回転数)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 積算回転数)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 回転トルク)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 圧入力)
        End If

        idx += 1
        If idx < maxc Then
            元日付 = data(idx).Trim
        End If
        idx += 1
        If idx < maxc Then
            元時間 = data(idx).Trim
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 電流)
        End If

        idx += 1
        If idx < maxc Then
            ' The Integer field 各種フラグ is passed ByRef to Decimal.TryParse. With Option Strict off,
            ' VB converts the parsed Decimal back into the field after the call.
            Decimal.TryParse(data(idx).Trim, 各種フラグ)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 瞬時流量2)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 積算流量2)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 回転数2)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 積算回転数2)
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 回転トルク2)
        End If

        idx += 1
        If idx < maxc Then
            ' On failure Integer.TryParse gives 0, which is 底部.
            Integer.TryParse(data(idx).Trim, 種別)
        End If

        ' Text columns are taken as trimmed text without checks, so an empty column gives an empty
        ' string.
        idx += 1
        If idx < maxc Then
            現場名 = data(idx).Trim
        End If
        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 区間施工時間)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 区間施工距離)
        End If

        idx += 1
        If idx < maxc Then
            Decimal.TryParse(data(idx).Trim, 区間施工速度)
        End If

        idx += 1
    End Sub


End Class
