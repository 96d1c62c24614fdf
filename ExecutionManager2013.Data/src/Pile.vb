' Pile holds one pile's construction record (identifiers, start and end timestamps, design and
' material values, targets and version strings) and moves it between memory, XML and CSV. Most
' settings are Integer or Decimal fields; values backed by an enum are stored as numbers, and
' several defaults are read from UserSetting when an instance is created. ToXml wraps the nodes
' from _toXmlMyOwn, which puts the base Table nodes before this class's own. FromXml and FromCSV
' fill fields back by element name or by fixed column position, and leave a field unchanged when
' its element or column is absent. Shared helpers map a construction type to its label, test depth
' and flow targets, find the greatest depth in execution results, and pair piles with the same 号棟
' and 杭番 as mutual links.
Imports System.Xml
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' Sealed record type: Clone copies the public data fields, and the XML and CSV members override
''' the Table versions so that base data and pile data travel together.
''' </summary>
Public NotInheritable Class Pile
    Inherits Table
    Implements ICloneable

    ''' <summary>
    '''   データ区分;施工登録杭の番号
    ''' </summary>
    Enum 区分
        通常
        フィルタリング
    End Enum
    ''' <summary>
    '''   施工種別 
    ''' </summary>
    Enum 施工

        ''' <summary>
        ''' 柱状改良          
        ''' </summary>
        柱状

        ''' <summary>
        ''' 鋼管
        ''' </summary>
        鋼管

        ''' <summary>
        ''' 二重管
        ''' </summary>
        JG

        ''' <summary>
        ''' SSS- G   
        ''' </summary>
        SSS_G

        ''' <summary>
        ''' HITSｺﾗﾑ
        ''' </summary>
        HITSコラム

        ''' <summary>
        ''' 多層
        ''' </summary>
        CDM

        ''' <summary>
        ''' ｴﾎﾟｺﾗﾑ
        ''' </summary>
        エポコラム

        ''' <summary>
        ''' ﾖｺｼﾞｵ
        ''' </summary>
        エコジオ
        ''' <summary>
        ''' EFｺﾗﾑ
        ''' </summary>
        EFコラム

    End Enum
    ''' <summary>
    '''   杭条件
    ''' </summary>
    Enum 条件
        ''' <summary>
        ''' 条件 values are stored in the Integer field 杭条件 and written out as their numbers (GL = 0,
        ''' 杭天 = 1), so reordering these members would change the meaning of saved data.
        ''' </summary>
        GL
        杭天
    End Enum
    ''' <summary>
    '''   杭条件単位
    ''' </summary>
    Enum 条件単位
        ''' <summary>
        ''' Stored numerically in 杭条件単位, with L_回 as 0.
        ''' </summary>
        L_回
        ''' <summary>
        ''' Lm_回m is stored as 1. Inserting a member before it would shift the saved value.
        ''' </summary>
        Lm_回m
    End Enum
    ''' <summary>
    '''   杭条件目標値端数処理
    ''' </summary>
    Enum 条件目標値端数処理
        四捨五入
        切り上げ
        何もしない
    End Enum
    ''' <summary>
    '''   継杭したデータか
    ''' </summary>
    Enum 継杭
        してない
        してる
    End Enum
    ''' <summary>
    '''   ユーザー編集区分
    ''' </summary>
    Enum 編集
        未編集
        編集
    End Enum
    ''' <summary>
    '''   電流
    ''' </summary>
    Enum 電流
        なし
        あり
    End Enum

    ''' <summary>
    '''   施工を見て施工の登録データをとって、作る
    ''' </summary>
    Public 現場 As Field = Nothing
    ''' <summary>
    ''' -1 serves as the "not yet assigned" value for both 現場ID and 杭ID. Neither field is written by
    ''' _toXmlMyOwn or ToCSV in this class.
    ''' </summary>
    Public 現場ID As Integer = -1
    Public 杭ID As Long = -1
    ''' <summary>
    ''' Holds a 施工 value as a plain Integer. Because it is serialized as a number, the declaration
    ''' order of 施工 fixes each code (柱状 = 0, 鋼管 = 1, JG = 2 and so on), and fun施工種別 turns the code
    ''' into a label.
    ''' </summary>
    Public 施工種別 As Integer = 施工.柱状
    ''' <summary>
    ''' Dates and times are kept as text, starting at the INVALID_DATE and INVALID_TIME values until
    ''' UpdateFromExecutionResults or a deserializer replaces them.
    ''' </summary>
    Public 開始日 As String = INVALID_DATE
    Public 終了日 As String = INVALID_DATE
    Public 開始時間 As String = INVALID_TIME
    Public 終了時間 As String = INVALID_TIME
    Public 号棟 As String = ""
    Public 杭番 As String = ""

    ''' <summary>
    ''' Starts at INVALID_REVISION (0). ORIGIN_REVISION and EDITED_REVISION below mark measured and
    ''' user-edited versions.
    ''' </summary>
    Public Revision As Integer = Pile.INVALID_REVISION

    Public データ区分 As Integer = 区分.通常

    Public ユーザー編集 As Integer = 編集.未編集

    ''' <summary>
    ''' Unlike the other flag fields this one is typed as the enum itself, so the serializers
    ''' convert it with CInt and the CSV reader uses Enum.TryParse.
    ''' </summary>
    Public 電流データ有り As 電流 = 電流.なし

    Public 改良長 As Decimal = 0
    Public 空掘深度 As Decimal = 0
    Public 杭径 As Decimal = 0
    ''' <summary>
    ''' UserSetting.GetObject(True) is evaluated every time a Pile is constructed, so 配合比, 羽根枚数,
    ''' 先端羽根枚数 and this value take the settings in force at that moment, not at program start.
    ''' </summary>
    Public セメント比重 As Decimal = UserSetting.GetObject(True).固化材使用量_セメント比重
    Public セメント添加量 As Decimal = 0
    Public 配合比 As Decimal = UserSetting.GetObject(True).固化材使用量_配合比
    Public 羽根切回数 As Decimal = 0
    Public 羽根枚数 As Decimal = UserSetting.GetObject(True).羽根枚数_初期値
    Public 杭条件 As Integer = 条件.GL
    Public 杭条件単位 As Integer = 条件単位.L_回
    Public 杭条件目標値端数処理 As Integer = 条件目標値端数処理.四捨五入

    Public 目標深度 As Decimal = 0
    Public 杭1本当たり積算流量値 As Decimal = 0
    Public 杭1m当たり流量値 As Decimal = 0

    Public 緯度 As Decimal = 0
    Public 経度 As Decimal = 0

    Public 継杭したデータか As Integer = 継杭.してない
    Public 施工時のPLCソフトウェアバージョン情報 As String = "1.0.0.0"
    Public 施工時のPCソフトウェアバージョン情報 As String = "1.0.0.0"

    Public 管理トルク As Decimal = 0
    Public 管理圧入力 As Decimal = 0
    ''' <summary>
    ''' Defaults to a single layer. Like the other Integer fields it is parsed with CInt from XML
    ''' and Integer.TryParse from CSV.
    ''' </summary>
    Public 階層数 As Integer = 1

    Public 先端羽根枚数 As Decimal = UserSetting.GetObject(True).先端羽根枚数_初期値
    Public 着底トルク As Decimal = 0

    Public 目標積算流量 As Decimal = 0

    ''' <summary>
    ''' Cache behind MaxFields. It stays Nothing until the property is first read, and Clone does
    ''' not copy it.
    ''' </summary>
    Private _maxFields As _PileMaxFields = Nothing
    Public ReadOnly Property MaxFields() As _PileMaxFields
        Get
            ' Lazy creation: the first read builds _PileMaxFields around this pile and calls Load
            ' once. Later reads return the same object without reloading, so field changes made
            ' after the first access are not picked up by reading the property again.
            If _maxFields Is Nothing Then
                _maxFields = New _PileMaxFields(Me)
                _maxFields.Load()
            End If
            Return _maxFields
        End Get
    End Property

    ''' <summary>
    ''' Instance field used by ToXml as the name of the wrapping element; FromXml reads child
    ''' elements of whatever node it is given.
    ''' </summary>
    Public ELEMENT_NAME As String = "杭"

    '=====================================
    Public Sub UpdateFromExecutionResults(ers As List(Of ExecutionResult))
        ' An empty list leaves every date and time field as it was.
        If ers.Count <= 0 Then Exit Sub
        Dim us As UserSetting = UserSetting.GetObject(True)

        '開始日時 
        Me.開始日 = ers(0).日付
        ' The start comes from the first result and the end from the last result's 差分時間, so the
        ' list must be in execution order.
        Me.開始時間 = ers(0).時間
        Dim dt As New DateTime
        ' If TryParse fails, dt stays at DateTime's default value, and the end time is then
        ' computed from that default plus the offset.
        dt = Nothing
        DateTime.TryParse(Me.開始日 + " " + Me.開始時間, dt)

        ' Offset in seconds of the last result relative to the start, as converted by
        ' UnitConverter.TimeToSeconds.
        Dim nSeconds As Integer = ExecutionManager2013.UnitConverter.TimeToSeconds(ers(ers.Count - 1).差分時間)

        ' Worked case: with a start time of 10:00:00 and an offset of 90 seconds, the end time is
        ' 10:01:30. An offset that passes midnight also moves 終了日 to the next day.
        Dim dfNow As DateTime = dt.AddSeconds(nSeconds)
        '終了日時
        Me.終了日 = dfNow.ToString("yyyy/MM/dd")
        ' The end values are written back in fixed formats (yyyy/MM/dd and HH:mm:ss), whatever
        ' format the start strings used.
        Me.終了時間 = dfNow.ToString("HH:mm:ss")

    End Sub

#Region "  クローン  "
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Copies the listed public fields into a new Pile. 現場 is a reference, so original and
        ' clone share the same Field object, while _maxFields and _pileLinked start out empty in
        ' the clone. The clone therefore loads its own MaxFields and is unlinked until LinkPiles
        ' runs again.
        Dim cloned As New Pile With {.現場 = Me.現場, .現場ID = Me.現場ID, .杭ID = Me.杭ID, .施工種別 = Me.施工種別, .開始日 = Me.開始日, .終了日 = Me.終了日, .開始時間 = Me.開始時間, .終了時間 = Me.終了時間, .号棟 = Me.号棟, .杭番 = Me.杭番, .Revision = Me.Revision, .データ区分 = Me.データ区分, .ユーザー編集 = Me.ユーザー編集, .電流データ有り = Me.電流データ有り, .改良長 = Me.改良長, .空掘深度 = Me.空掘深度, .杭径 = Me.杭径, .セメント比重 = Me.セメント比重, .セメント添加量 = Me.セメント添加量, .配合比 = Me.配合比, .羽根切回数 = Me.羽根切回数, .羽根枚数 = Me.羽根枚数, .杭条件 = Me.杭条件, .杭条件単位 = Me.杭条件単位, .杭条件目標値端数処理 = Me.杭条件目標値端数処理, .目標深度 = Me.目標深度, .杭1本当たり積算流量値 = Me.杭1本当たり積算流量値, .杭1m当たり流量値 = Me.杭1m当たり流量値, .緯度 = Me.緯度, .経度 = Me.経度, .継杭したデータか = Me.継杭したデータか, .施工時のPLCソフトウェアバージョン情報 = Me.施工時のPLCソフトウェアバージョン情報, .施工時のPCソフトウェアバージョン情報 = Me.施工時のPCソフトウェアバージョン情報, .管理トルク = Me.管理トルク, .管理圧入力 = Me.管理圧入力, .階層数 = Me.階層数, .先端羽根枚数 = Me.先端羽根枚数, .目標積算流量 = Me.目標積算流量, .着底トルク = Me.着底トルク}
        Return cloned
    End Function
#End Region

#Region "  XML"
    ''' <summary>
    ''' Returns the child nodes without a parent element, base Table nodes first and then one
    ''' element per pile field in a fixed order. ToXml uses this list directly.
    ''' </summary>
    Protected Overrides Function _toXmlMyOwn(ByVal doc As XmlDocument) As List(Of XmlNode)
        Dim nodes As New List(Of XmlNode)
        nodes.AddRange(MyBase._toXmlMyOwn(doc))
        Dim child As XmlNode = Nothing

        child = doc.CreateNode(XmlNodeType.Element, "施工種別", "")
        ' The Integer field is converted implicitly to its decimal text; the enum-backed fields
        ' below are written as numbers in the same way.
        child.InnerText = Me.施工種別
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "開始日", "")
        child.InnerText = Me.開始日
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "終了日", "")
        child.InnerText = Me.終了日
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "開始時間", "")
        child.InnerText = Me.開始時間
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "終了時間", "")
        child.InnerText = Me.終了時間
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "号棟", "")
        child.InnerText = Me.号棟
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭番", "")
        child.InnerText = Me.杭番
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "Revision", "")
        child.InnerText = Me.Revision.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "データ区分", "")
        child.InnerText = Me.データ区分.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "ユーザー編集", "")
        child.InnerText = Me.ユーザー編集.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "電流データ有り", "")
        ' CInt makes the flag serialize as 0 or 1 rather than as the enum member name, which
        ' matches the CInt parse in FromXml.
        child.InnerText = CInt(Me.電流データ有り).ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "改良長", "")
        ' Decimal.ToString uses the current culture, and FromXml reads it back with CDec, so
        ' writer and reader are expected to run with the same decimal separator.
        child.InnerText = Me.改良長.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "空掘深度", "")
        child.InnerText = Me.空掘深度.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭径", "")
        child.InnerText = Me.杭径.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "セメント比重", "")
        child.InnerText = Me.セメント比重.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "セメント添加量", "")
        child.InnerText = Me.セメント添加量.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "配合比", "")
        child.InnerText = Me.配合比.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "羽根切回数", "")
        child.InnerText = Me.羽根切回数.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "羽根枚数", "")
        child.InnerText = Me.羽根枚数.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭条件", "")
        child.InnerText = Me.杭条件.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭条件単位", "")
        child.InnerText = Me.杭条件単位.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭条件目標値端数処理", "")
        child.InnerText = Me.杭条件目標値端数処理.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "目標深度", "")
        child.InnerText = Me.目標深度.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭1本当たり積算流量値", "")
        child.InnerText = Me.杭1本当たり積算流量値.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "杭1m当たり流量値", "")
        child.InnerText = Me.杭1m当たり流量値.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "緯度", "")
        child.InnerText = Me.緯度.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "経度", "")
        child.InnerText = Me.経度.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "継杭したデータか", "")
        child.InnerText = Me.継杭したデータか.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "施工時のPLCソフトウェアバージョン情報", "")
        child.InnerText = Me.施工時のPLCソフトウェアバージョン情報.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "施工時のPCソフトウェアバージョン情報", "")
        child.InnerText = Me.施工時のPCソフトウェアバージョン情報.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "管理トルク", "")
        child.InnerText = Me.管理トルク.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "管理圧入力", "")
        child.InnerText = Me.管理圧入力.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "階層数", "")
        child.InnerText = Me.階層数.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "先端羽根枚数", "")
        child.InnerText = Me.先端羽根枚数.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "目標積算流量", "")
        child.InnerText = Me.目標積算流量.ToString()
        nodes.Add(child)
        child = doc.CreateNode(XmlNodeType.Element, "着底トルク", "")
        child.InnerText = Me.着底トルク.ToString()
        nodes.Add(child)
        Return nodes
    End Function

    Public Overrides Function ToXml(ByVal doc As XmlDocument) As XmlNode
        ' All nodes must be created by the same doc they are appended to, which is why the
        ' document is passed into _toXmlMyOwn.
        Dim owner As XmlNode = doc.CreateNode(XmlNodeType.Element, Me.ELEMENT_NAME, "")

        Dim children As List(Of XmlNode) = _toXmlMyOwn(doc)
        For Each child In children
            owner.AppendChild(child)
        Next child
        Return owner
    End Function

    ''' <summary>
    ''' The base class reads its own data first. Each pile element is then looked up as a direct
    ''' child of owner, and a missing element leaves the current value in place, so fields added
    ''' later keep their defaults when read from XML that lacks them.
    ''' </summary>
    Public Overrides Sub FromXml(ByVal owner As XmlNode)
        MyBase.FromXml(owner)
        Dim child As XmlNode = Nothing
        child = owner.SelectSingleNode("施工種別")
        ' CInt and CDec raise an exception on text that is not numeric, so a malformed element
        ' stops FromXml partway: fields read before it are already updated and the rest are not.
        If Not child Is Nothing Then
            施工種別 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("開始日")
        If Not child Is Nothing Then
            開始日 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("終了日")
        If Not child Is Nothing Then
            終了日 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("開始時間")
        If Not child Is Nothing Then
            開始時間 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("終了時間")
        If Not child Is Nothing Then
            終了時間 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("号棟")
        If Not child Is Nothing Then
            号棟 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("杭番")
        If Not child Is Nothing Then
            杭番 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("Revision")
        If Not child Is Nothing Then
            ' Any number is accepted here, including values other than the Revision constants.
            Revision = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("データ区分")
        If Not child Is Nothing Then
            データ区分 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("ユーザー編集")
        If Not child Is Nothing Then
            ユーザー編集 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("電流データ有り")
        If Not child Is Nothing Then
            電流データ有り = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("改良長")
        If Not child Is Nothing Then
            改良長 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("空掘深度")
        If Not child Is Nothing Then
            空掘深度 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭径")
        If Not child Is Nothing Then
            杭径 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("セメント比重")
        If Not child Is Nothing Then
            セメント比重 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("セメント添加量")
        If Not child Is Nothing Then
            セメント添加量 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("配合比")
        If Not child Is Nothing Then
            配合比 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("羽根切回数")
        If Not child Is Nothing Then
            羽根切回数 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("羽根枚数")
        If Not child Is Nothing Then
            羽根枚数 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭条件")
        If Not child Is Nothing Then
            杭条件 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭条件単位")
        If Not child Is Nothing Then
            杭条件単位 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭条件目標値端数処理")
        If Not child Is Nothing Then
            杭条件目標値端数処理 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("目標深度")
        If Not child Is Nothing Then
            目標深度 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭1本当たり積算流量値")
        If Not child Is Nothing Then
            杭1本当たり積算流量値 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("杭1m当たり流量値")
        If Not child Is Nothing Then
            杭1m当たり流量値 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("緯度")
        If Not child Is Nothing Then
            緯度 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("経度")
        If Not child Is Nothing Then
            経度 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("継杭したデータか")
        If Not child Is Nothing Then
            継杭したデータか = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("施工時のPLCソフトウェアバージョン情報")
        If Not child Is Nothing Then
            施工時のPLCソフトウェアバージョン情報 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("施工時のPCソフトウェアバージョン情報")
        If Not child Is Nothing Then
            施工時のPCソフトウェアバージョン情報 = child.InnerText.Trim()
        End If
        child = owner.SelectSingleNode("管理トルク")
        If Not child Is Nothing Then
            管理トルク = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("管理圧入力")
        If Not child Is Nothing Then
            管理圧入力 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("階層数")
        If Not child Is Nothing Then
            階層数 = CInt(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("先端羽根枚数")
        If Not child Is Nothing Then
            先端羽根枚数 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("目標積算流量")
        If Not child Is Nothing Then
            目標積算流量 = CDec(child.InnerText.Trim())
        End If
        child = owner.SelectSingleNode("着底トルク")
        If Not child Is Nothing Then
            着底トルク = CDec(child.InnerText.Trim())
        End If
    End Sub
#End Region

#Region "  CSV"
    ''' <summary>
    ''' Builds a fixed 40-column row whose positions must match the order FromCSV reads. Columns 7
    ''' to 11 carry the constant "0" to keep the later columns in place.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        ' Declares indexes 0 to 39, that is 40 slots.
        Dim v(40 - 1) As String
        v(0) = Me.施工種別.ToString
        v(1) = Me.開始日
        v(2) = Me.終了日
        v(3) = Me.開始時間
        v(4) = Me.終了時間
        v(5) = Me.号棟
        v(6) = Me.杭番
        v(7) = "0"
        v(8) = "0"
        v(9) = "0"
        v(10) = "0"
        v(11) = "0"
        v(12) = Me.Revision.ToString
        v(13) = Me.データ区分.ToString
        v(14) = Me.ユーザー編集.ToString
        ' Written as the enum's number, which Enum.TryParse in FromCSV accepts because it parses
        ' numeric strings as well as member names.
        v(15) = CInt(Me.電流データ有り).ToString
        v(16) = Me.改良長.ToString
        v(17) = Me.空掘深度.ToString
        v(18) = Me.杭径.ToString
        v(19) = Me.セメント比重.ToString
        v(20) = Me.セメント添加量.ToString
        v(21) = Me.配合比.ToString
        v(22) = Me.羽根切回数.ToString
        v(23) = Me.羽根枚数.ToString
        v(24) = Me.杭条件.ToString
        v(25) = Me.杭条件単位.ToString
        v(26) = Me.杭条件目標値端数処理.ToString
        v(27) = Me.目標深度.ToString
        v(28) = Me.杭1本当たり積算流量値.ToString
        v(29) = Me.杭1m当たり流量値.ToString
        v(30) = Me.緯度.ToString
        v(31) = Me.経度.ToString
        v(32) = Me.継杭したデータか.ToString
        v(33) = Me.施工時のPLCソフトウェアバージョン情報.ToString
        v(34) = Me.施工時のPCソフトウェアバージョン情報.ToString
        v(35) = Me.管理トルク.ToString
        v(36) = Me.管理圧入力.ToString
        v(37) = Me.階層数.ToString
        v(38) = Me.先端羽根枚数.ToString()
        v(39) = Me.着底トルク.ToString()
        ' _csvEncoder handles joining and any quoting; FromCSV decodes with CSVEncoder.Decode.
        Return _csvEncoder.Encode(v)
    End Function

    ''' <summary>
    ''' Reads columns by position with a running index. When the row is shorter than 40 columns, the
    ''' fields past its end keep their current values. A present but unparsable numeric column is
    ''' different: TryParse writes zero into the field, so for example 羽根枚数 becomes 0 instead of
    ''' keeping its UserSetting default.
    ''' </summary>
    Public Overrides Sub FromCSV(ByVal csv As String)
        MyBase.FromCSV(csv)
        Dim v As List(Of String) = CSVEncoder.Decode(csv)
        Dim c As Integer = v.Count
        Dim i As Integer = 0
        ' Each block checks the index against the column count before reading, then advances the
        ' index whether or not it read anything, so a column's position never depends on earlier
        ' columns.
        If i < c Then
            Integer.TryParse(v(i).Trim(), 施工種別)
        End If
        i += 1

        If i < c Then
            開始日 = v(i).Trim
        End If
        i += 1
        If i < c Then
            終了日 = v(i).Trim
        End If
        i += 1
        If i < c Then
            開始時間 = v(i).Trim
        End If
        i += 1
        If i < c Then
            終了時間 = v(i).Trim
        End If
        i += 1
        If i < c Then
            号棟 = v(i).Trim
        End If
        i += 1
        If i < c Then
            杭番 = v(i).Trim
        End If
        i += 1
        ' Scratch variable for columns 7 to 11. Their values are parsed and discarded, and only
        ' the index advance matters.
        Dim v6 As Decimal = 0
        If i < c Then
            Decimal.TryParse(v(i).Trim(), v6)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), v6)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), v6)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), v6)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), v6)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), Revision)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), データ区分)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), ユーザー編集)
        End If

        i += 1
        If i < c Then
            ' On a failed parse, Enum.TryParse sets the flag to its default member, なし.
            [Enum].TryParse(v(i).Trim(), 電流データ有り)
        End If

        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 改良長)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 空掘深度)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 杭径)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), セメント比重)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), セメント添加量)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 配合比)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), 羽根切回数)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 羽根枚数)
        End If
        i += 1

        If i < c Then
            Integer.TryParse(v(i).Trim(), 杭条件)
        End If
        i += 1
        If i < c Then
            ' Me. is optional here. The field is passed ByRef just like the unqualified fields
            ' above.
            Integer.TryParse(v(i).Trim(), Me.杭条件単位)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), Me.杭条件目標値端数処理)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 目標深度)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), 杭1本当たり積算流量値)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 杭1m当たり流量値)
        End If
        i += 1

        If i < c Then
            Decimal.TryParse(v(i).Trim(), 緯度)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 経度)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), 継杭したデータか)
        End If

        i += 1
        If i < c Then
            Me.施工時のPLCソフトウェアバージョン情報 = v(i).Trim()
        End If
        i += 1
        If i < c Then
            Me.施工時のPCソフトウェアバージョン情報 = v(i).Trim()
        End If

        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 管理トルク)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 管理圧入力)
        End If
        i += 1
        If i < c Then
            Integer.TryParse(v(i).Trim(), 階層数)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 先端羽根枚数)
        End If
        i += 1
        If i < c Then
            Decimal.TryParse(v(i).Trim(), 着底トルク)
        End If
        ' The final increment leaves the index at 40 after a full row. Any columns beyond that are
        ' ignored.
        i += 1
    End Sub

#End Region

    'Revision=1は、計測データを元に作られた初版であることを示す
    Public Const INVALID_REVISION As Integer = 0
    ''' <summary>
    ''' ORIGIN_REVISION and EDITED_REVISION leave room for values between them.
    ''' </summary>
    Public Const ORIGIN_REVISION As Integer = 1

    'Revision=100は、ユーザーによって編集された版であることを示す
    Public Const EDITED_REVISION As Integer = 100

    '多層データの着底判定の回数と深度データの数（MultilayerData の配列の要素数）
    Public Const 最大着底判定回数 As Integer = MultilayerData.ITEMS_NUM + 1
    ''' <summary>
    ''' Both maxima are one more than the matching MultilayerData constant. Changing ITEMS_NUM or
    ''' ITEMS_NUM2 changes these constants as well.
    ''' </summary>
    Public Const 最大深度データ数 As Integer = MultilayerData.ITEMS_NUM2 + 1

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Maps a 施工 value to its display label, for example CDM gives "多層". Any value without a case,
    ''' such as an out-of-range integer cast to 施工, falls back to "柱状改良".
    ''' </summary>
    Public Shared Function fun施工種別(ByVal index As Pile.施工)
        Select Case CType(index, Pile.施工)
            Case Pile.施工.柱状
                Return "柱状改良"
            Case Pile.施工.鋼管
                Return "鋼管施工"
            Case Pile.施工.SSS_G
                Return "SSS-G"
            Case Pile.施工.HITSコラム
                Return "HITSコラム"
            Case Pile.施工.CDM
                Return "多層"
            Case Pile.施工.エポコラム
                Return "エポコラム"
            Case Pile.施工.エコジオ
                Return "エコジオ"
            Case Pile.施工.EFコラム
                Return "EFコラム"
            Case Pile.施工.JG
                Return "JG"
            Case Else
                Return "柱状改良"
        End Select
    End Function

    ''' <summary>
    ''' Returns True only when both the depth target and the flow target are met.
    ''' </summary>
    Public Shared Function check目標判定(目標深度 As Decimal, 深度 As Decimal, 目標積算流量 As Decimal, 積算流量 As Decimal) As Boolean
        Dim bDepth As Boolean = False
        Dim bFr As Boolean = False

        ' The depth test passes when the given depth reaches or exceeds the target, equality
        ' included.
        If 目標深度 <= 深度 Then
            bDepth = True
        End If

        ' Flow is compared after rounding both sides to whole numbers, halves away from zero. A
        ' target of 100.4 becomes 100 and a flow of 99.5 becomes 100, so the test passes even
        ' though 99.5 is below 100.4. Depth, by contrast, is compared unrounded.
        If Math.Round(目標積算流量, MidpointRounding.AwayFromZero) <= Math.Round(積算流量, MidpointRounding.AwayFromZero) Then
            bFr = True
        End If
        If bDepth = True AndAlso bFr <> False Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Scans every result for the largest 深度: for depths 1.2, 3.5 and 2.0 the result is 3.5. An
    ''' empty list returns Decimal.MinValue, so callers need to treat that value as "no data".
    ''' </summary>
    Public Shared Function calcMaxDepth(ers As List(Of ExecutionResult)) As Decimal
        Dim maxValue As Decimal = Decimal.MinValue
        For i As Integer = 0 To ers.Count - 1
            If maxValue < ers(i).深度 Then
                maxValue = ers(i).深度
            End If
        Next
        Return maxValue
    End Function

    '=============================================
#Region " link posterior and prior "
    ''' <summary>
    ''' Partner pile set only by LinkPiles; the link points both ways and is never cleared by this
    ''' class.
    ''' </summary>
    Private _pileLinked As Pile = Nothing
    Public ReadOnly Property PileLinked() As Pile
        Get
            Return _pileLinked
        End Get
    End Property

    ''' <summary>
    ''' Pairs each pile with the first later pile in list order that shares its 号棟 and 杭番 and has no
    ''' partner yet. Piles that are already linked, from this pass or an earlier call, are skipped.
    ''' With three piles carrying the same pair, the first two are linked to each other and the
    ''' third stays unlinked. The outer pass combined with the inner scan costs time quadratic in
    ''' the list length.
    ''' </summary>
    Public Shared Sub LinkPiles(piles As List(Of Pile))
        For i As Integer = 0 To piles.Count - 1
            Dim src_p As Pile = piles(i)

            If src_p.PileLinked IsNot Nothing Then
                Continue For
            End If

            For j As Integer = i + 1 To piles.Count - 1
                Dim dst_p As Pile = piles(j)

                If dst_p.PileLinked IsNot Nothing Then
                    Continue For
                End If

                ' Matching uses exact, case-sensitive string equality on both fields, so values
                ' that differ only in spacing do not link.
                If src_p.号棟 = dst_p.号棟 AndAlso src_p.杭番 = dst_p.杭番 Then
                    src_p._pileLinked = dst_p
                    ' Setting both sides lets the later pile be skipped when the outer loop
                    ' reaches it, which keeps each pile in at most one pair.
                    dst_p._pileLinked = src_p
                    Exit For
                End If
            Next
        Next
    End Sub
#End Region

End Class
