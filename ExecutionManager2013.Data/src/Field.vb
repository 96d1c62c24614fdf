' Field holds one construction site's header values, with some defaults taken from the current
' user settings. It converts those values to and from XML child elements under a "現場" node and to
' and from one CSV row with a fixed column order, and it builds a file path from the site name,
' falling back to the site number. Three database operations go through the DataMediator
' singleton. The first stores a fresh copy of the site together with all its piles and their child
' records. The second moves every pile to another site and then deletes this one, and the third
' moves only the piles whose 号棟/杭番 pairs are listed.
Imports TELVOTOR.LanriVik.Common

Public NotInheritable Class Field
    Inherits Table
    Implements ICloneable

    ''' <summary>
    ''' Starts at -1, the same value that CopySelfToDatabase writes into copies before storing them;
    ''' the serialization members below add no element or column for it.
    ''' </summary>
    Public 現場ID As Integer = -1

    Public 現場No As String = ""
    Public 現場名 As String = ""
    Public 住所 As String = ""
    ''' <summary>
    ''' Dates are kept as strings and round-tripped unchanged through XML and CSV; INVALID_TIME is
    ''' the starting value until one is loaded or assigned.
    ''' </summary>
    Public 施工開始日 As String = INVALID_TIME
    Public 施工終了日 As String = INVALID_TIME

    ''' <summary>
    ''' Only 担当者名 is written to XML and CSV; this ID is carried by Clone but not serialized here.
    ''' </summary>
    Public 担当者ID As Integer = -1
    Public 担当者名 As String = ""

    Public 備考 As String = ""

    ''' <summary>
    ''' Read from UserSetting each time a Field is constructed, so new, cloned and deserialized
    ''' instances start from the current setting before any stored value overwrites it.
    ''' </summary>
    Public セメント比重 As Decimal = UserSetting.GetObject(True).固化材使用量_セメント比重
    Public 配合比 As Decimal = UserSetting.GetObject(True).固化材使用量_配合比

    Public 最終保存区分 As Field_LastSaveType = Field_LastSaveType.不明
    Public 羽根枚数 As Integer = UserSetting.GetObject(True).羽根枚数_初期値

    Public 計画本数 As Integer = 0

    ''' <summary>
    ''' Like 担当者ID, only the name 機種名 is serialized here; the ID is copied by Clone only.
    ''' </summary>
    Public 機種ID As Integer = -1
    Public 機種名 As String = ""

    ''' <summary>
    ''' Prefers the trimmed 現場名 as the file name and falls back to 現場No when the name has a
    ''' character Windows forbids in file names or the resulting path is too long by
    ''' WindowsFilePath.IsLimitOver.
    ''' </summary>
    Public Function GenFilePath(root As String, suffix As String) As String
        Dim invalidChars() As Char = System.IO.Path.GetInvalidFileNameChars
        Dim containsInvalidChar As Boolean = False
        ' Scans the trimmed name, the same text used to build the path, and stops at the first
        ' forbidden character.
        For Each c As Char In 現場名.Trim
            If Array.IndexOf(invalidChars, c) >= 0 Then
                containsInvalidChar = True
                Exit For
            End If
        Next

        If containsInvalidChar = False Then

            '現場名.ext
            Dim path As String = IO.Path.Combine(root, 現場名.Trim)
            ' A dot is appended before ChangeExtension so the whole name is kept, so 現場名 "A.B" with
            ' suffix "xml" gives "A.B.xml".
            path = System.IO.Path.ChangeExtension(path & ".", suffix)
            If WindowsFilePath.IsLimitOver(path) = False Then
                Return path
            End If
        End If

        '現場No.ext
        Dim path_ As String = IO.Path.Combine(root, 現場No.ToString)
        ' Without the appended dot, the text after a last dot in 現場No is replaced, so 現場No "12.3"
        ' with suffix "xml" gives "12.xml".
        path_ = System.IO.Path.ChangeExtension(path_, suffix)
        Return path_
    End Function

    ''' <summary>
    ''' Builds a new Field and copies each field declared here; ELEMENT_NAME is not copied, so the
    ''' clone has the value set by its initializer.
    ''' </summary>
    Public Overloads Function Clone() As Object Implements System.ICloneable.Clone
        Dim cloned As New Field
        cloned.現場ID = Me.現場ID

        cloned.現場No = 現場No
        cloned.現場名 = 現場名
        cloned.住所 = 住所
        cloned.施工開始日 = 施工開始日
        cloned.施工終了日 = 施工終了日

        cloned.担当者ID = 担当者ID
        cloned.担当者名 = 担当者名
        cloned.備考 = 備考

        cloned.セメント比重 = セメント比重
        cloned.配合比 = 配合比

        cloned.最終保存区分 = 最終保存区分
        cloned.羽根枚数 = 羽根枚数

        cloned.計画本数 = 計画本数

        cloned.機種ID = 機種ID
        cloned.機種名 = 機種名

        Return cloned
    End Function

    ''' <summary>
    ''' Used by ToXml as the name of the wrapping element that holds the child nodes.
    ''' </summary>
    Public ELEMENT_NAME As String = "現場"
    Protected Overrides Function _toXmlMyOwn(ByVal doc As System.Xml.XmlDocument) _
        As System.Collections.Generic.List(Of System.Xml.XmlNode)

        Dim result As New List(Of System.Xml.XmlNode)
        ' Base-class nodes come first, then this class's elements in a fixed order that FromXml
        ' does not depend on, since it looks each one up by tag name.
        result.AddRange(MyBase._toXmlMyOwn(doc))

        Dim node As System.Xml.XmlNode

        Const tag_現場No As String = "現場No"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_現場No, "")
        node.InnerText = 現場No.ToString
        result.Add(node)

        Const tag_現場名 As String = "現場名"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_現場名, "")
        node.InnerText = 現場名
        result.Add(node)

        Const tag_住所 As String = "住所"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_住所, "")
        node.InnerText = 住所
        result.Add(node)

        Const tag_施工開始日 As String = "施工開始日"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_施工開始日, "")
        node.InnerText = 施工開始日
        result.Add(node)

        Const tag_施工終了日 As String = "施工終了日"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_施工終了日, "")
        node.InnerText = 施工終了日
        result.Add(node)

        Const tag_担当者名 As String = "担当者名"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_担当者名, "")
        node.InnerText = 担当者名
        result.Add(node)

        Const tag_備考 As String = "備考"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_備考, "")
        node.InnerText = 備考
        result.Add(node)

        Const tag_セメント比重 As String = "セメント比重"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_セメント比重, "")
        ' Decimal.ToString uses the current culture, and FromXml parses with the current culture
        ' too, so values round-trip when written and read under the same culture.
        node.InnerText = セメント比重.ToString
        result.Add(node)

        Const tag_配合比 As String = "配合比"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_配合比, "")
        node.InnerText = 配合比.ToString
        result.Add(node)

        Const tag_最終保存区分 As String = "最終保存区分"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_最終保存区分, "")
        ' The enum is stored as its integer value, and FromXml reads it back with
        ' Integer.TryParse.
        node.InnerText = CType(最終保存区分, Integer).ToString
        result.Add(node)

        Const tag_羽根枚数 As String = "羽根枚数"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_羽根枚数, "")
        node.InnerText = 羽根枚数.ToString
        result.Add(node)

        Const tag_計画本数 As String = "計画本数"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_計画本数, "")
        node.InnerText = 計画本数.ToString
        result.Add(node)

        Const tag_機種名 As String = "機種名"
        node = doc.CreateNode(Xml.XmlNodeType.Element, tag_機種名, "")
        node.InnerText = 機種名.ToString
        result.Add(node)

        Return result
    End Function
    ''' <summary>
    ''' Wraps the base and own nodes from _toXmlMyOwn in one ELEMENT_NAME element; the node is
    ''' created in doc but not attached, so the caller must append it.
    ''' </summary>
    Public Overrides Function ToXml(ByVal doc As System.Xml.XmlDocument) As System.Xml.XmlNode
        Dim node As System.Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, ELEMENT_NAME, "")

        Dim list As List(Of Xml.XmlNode) = _toXmlMyOwn(doc)
        For Each n As Xml.XmlNode In list
            node.AppendChild(n)
        Next

        Return node
    End Function
    Public Overrides Sub FromXml(ByVal owner As System.Xml.XmlNode)
        ' Base values are read first; then each element below is looked up as a direct child of
        ' owner, and a missing element leaves the current field value as it was.
        MyBase.FromXml(owner)

        Dim node As System.Xml.XmlNode

        Const tag_現場No As String = "現場No"
        node = owner.SelectSingleNode(tag_現場No)
        If node IsNot Nothing Then
            Dim str As String = node.InnerText.Trim

            現場No = str
        End If

        Const tag_現場名 As String = "現場名"
        node = owner.SelectSingleNode(tag_現場名)
        If node IsNot Nothing Then
            現場名 = node.InnerText.Trim
        End If

        Const tag_住所 As String = "住所"
        node = owner.SelectSingleNode(tag_住所)
        If node IsNot Nothing Then
            住所 = node.InnerText.Trim
        End If

        Const tag_施工開始日 As String = "施工開始日"
        node = owner.SelectSingleNode(tag_施工開始日)
        If node IsNot Nothing Then
            施工開始日 = node.InnerText.Trim
        End If

        Const tag_施工終了日 As String = "施工終了日"
        node = owner.SelectSingleNode(tag_施工終了日)
        If node IsNot Nothing Then
            施工終了日 = node.InnerText.Trim
        End If

        Const tag_担当者名 As String = "担当者名"
        node = owner.SelectSingleNode(tag_担当者名)
        If node IsNot Nothing Then
            担当者名 = node.InnerText.Trim
        End If

        Const tag_備考 As String = "備考"
        node = owner.SelectSingleNode(tag_備考)
        If node IsNot Nothing Then
            備考 = node.InnerText.Trim
        End If

        Const tag_セメント比重 As String = "セメント比重"
        node = owner.SelectSingleNode(tag_セメント比重)
        If node IsNot Nothing Then
            ' A present but unparsable element sets the field to 0, because TryParse writes zero
            ' on failure, whereas a missing element keeps the UserSetting default.
            Decimal.TryParse(node.InnerText.Trim, セメント比重)
        End If

        Const tag_配合比 As String = "配合比"
        node = owner.SelectSingleNode(tag_配合比)
        If node IsNot Nothing Then
            Decimal.TryParse(node.InnerText.Trim, 配合比)
        End If

        Const tag_最終保存区分 As String = "最終保存区分"
        node = owner.SelectSingleNode(tag_最終保存区分)
        If node IsNot Nothing Then
            ' On failure TryParse leaves the enum holding the value 0, not its starting value 不明.
            Integer.TryParse(node.InnerText.Trim, 最終保存区分)
        End If

        Const tag_羽根枚数 As String = "羽根枚数"
        node = owner.SelectSingleNode(tag_羽根枚数)
        If node IsNot Nothing Then
            Integer.TryParse(node.InnerText.Trim, 羽根枚数)
        End If

        Const tag_計画本数 As String = "計画本数"
        node = owner.SelectSingleNode(tag_計画本数)
        If node IsNot Nothing Then
            Integer.TryParse(node.InnerText.Trim, 計画本数)
        End If

        Const tag_機種名 As String = "機種名"
        node = owner.SelectSingleNode(tag_機種名)
        If node IsNot Nothing Then
            Dim str As String = node.InnerText.Trim

            機種名 = str
        End If
    End Sub

    ''' <summary>
    ''' Writes 13 columns whose order must match the index sequence read by FromCSV: number, name,
    ''' address, start, end, staff name, note, specific gravity, mix ratio, save type as integer,
    ''' blade count, planned count, model name.
    ''' </summary>
    Public Overrides Function ToCSV() As String
        Dim list As List(Of String) = New List(Of String)(
            {現場No.ToString, 現場名.ToString, 住所.ToString,
             施工開始日.ToString, 施工終了日.ToString, 担当者名.ToString, 備考.ToString,
             セメント比重.ToString, 配合比.ToString, CType(最終保存区分, Integer).ToString, 羽根枚数.ToString,
             計画本数.ToString, 機種名.ToString})
        Return CSVEncoder.Encode(list)
    End Function

    Public Overrides Sub FromCSV(ByVal csv As String)
        ' The base class is given the same CSV string; the columns below are then read from index
        ' 0 of a separate decode.
        MyBase.FromCSV(csv)

        Dim list As List(Of String) = CSVEncoder.Decode(csv)

        Dim cnt As Integer = list.Count
        ' p advances after every column whether or not it was present, so a short row only fills
        ' the leading fields; for example, with 8 columns セメント比重 is set and 配合比 through 機種名 keep
        ' their current values.
        Dim p As Integer = 0

        If p < cnt Then
            現場No = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            現場名 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            住所 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            施工開始日 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            施工終了日 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            担当者名 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            備考 = list(p).Trim
        End If
        p += 1
        If p < cnt Then
            ' As in FromXml, a present but unparsable column sets the value to 0.
            Decimal.TryParse(list(p).Trim, セメント比重)
        End If
        p += 1
        If p < cnt Then
            Decimal.TryParse(list(p).Trim, 配合比)
        End If
        p += 1
        If p < cnt Then
            Integer.TryParse(list(p).Trim, 最終保存区分)
        End If
        p += 1
        If p < cnt Then
            Integer.TryParse(list(p).Trim, 羽根枚数)
        End If
        p += 1
        If p < cnt Then
            Integer.TryParse(list(p).Trim, 計画本数)
        End If
        p += 1
        If p < cnt Then
            機種名 = list(p).Trim
        End If
        p += 1
    End Sub

    '他に無い新規な現場を作って自分自身のコピーを格納する.
    Public Function CopySelfToDatabase(Optional onSavingData As DataMediator.OnSavingData = Nothing) As Boolean
        ' The mediator is used for every load, and the final store reuses the same progress
        ' callback given to this method.
        Dim mediator As DataMediator = DataMediator.GetObject

        Dim sample As New StoreDataEntry
        ' The copy gets the reset 現場ID and an empty 現場No, so it is stored as a separate site
        ' rather than over this one.
        Dim selfcopy As Field = CType(Me.Clone, Field)
        selfcopy.現場ID = -1
        selfcopy.現場No = ""
        sample.Field = selfcopy

        'for pile
        Dim piles As List(Of Pile) = mediator.LoadPiles(Me)
        ' With no piles, only the copied header is stored.
        If piles IsNot Nothing AndAlso piles.Count > 0 Then

            Dim currentCount As Integer = 0
            Dim count_max As Integer = piles.Count

            For Each pile0 As Pile In piles

                currentCount += 1
                If onSavingData IsNot Nothing Then
                    ' Reports progress as 1..count_max, one call per pile during loading, before
                    ' the same callback is handed to StoreToDatabase.
                    onSavingData(CType(currentCount, Integer), count_max)
                End If

                'for result
                Dim c_pile As Pile = CType(pile0.Clone, Pile)
                Dim c_results As New List(Of ExecutionResult)
                ' Each cloned pile and child record gets its ID and parent link reset, so the
                ' store can attach it to the new site and pile rather than to the originals.
                c_pile.杭ID = -1
                c_pile.現場ID = -1
                c_pile.現場 = Nothing

                Dim results As List(Of ExecutionResult) = mediator.LoadExecutionResults(pile0)
                If results IsNot Nothing AndAlso results.Count > 0 Then
                    For Each result In results
                        ' Keeps the Windows Forms message loop running during long copies; event
                        ' handlers may therefore run while this method is still in progress.
                        System.Windows.Forms.Application.DoEvents()

                        Dim c_result As ExecutionResult = CType(result.Clone, ExecutionResult)
                        c_result.施工データID = -1
                        c_result.杭ID = -1
                        c_result.杭 = Nothing
                        c_results.Add(c_result)
                    Next
                End If

                'for section
                Dim sections As List(Of SectionData) = mediator.LoadSectionData(pile0)
                Dim c_section As SectionData = Nothing
                If sections IsNot Nothing AndAlso sections.Count > 0 Then
                    ' Only the first SectionData of a pile is copied; any others are not carried
                    ' over.
                    c_section = CType(sections(0).Clone, SectionData)
                    c_section.区間ID = -1
                    c_section.杭ID = -1
                    c_section.杭 = Nothing
                End If

                'for class
                Dim classes As List(Of ClassData) = mediator.LoadClassData(pile0)
                Dim c_classes As New List(Of ClassData)
                If classes IsNot Nothing AndAlso classes.Count > 0 Then
                    For Each class0 In classes
                        System.Windows.Forms.Application.DoEvents()

                        Dim c_class As ClassData = CType(class0.Clone, ClassData)
                        c_class.階層ID = -1
                        c_class.杭ID = -1
                        c_class.杭 = Nothing
                        c_classes.Add(c_class)
                    Next
                End If

                'for columnar
                Dim columnars As List(Of AutoOperationColumnar) = mediator.LoadAutoOperationColumnar(pile0)
                Dim c_columnar As AutoOperationColumnar = Nothing
                If columnars IsNot Nothing AndAlso columnars.Count > 0 Then
                    ' As with sections, only the first AutoOperationColumnar of a pile is copied.
                    c_columnar = CType(columnars(0).Clone, AutoOperationColumnar)
                    c_columnar.自動運転ID = -1
                    c_columnar.杭ID = -1
                    c_columnar.杭 = Nothing
                End If

                'for class-setting
                Dim classsettings As List(Of ClassSetting) = mediator.LoadClassSetting(pile0)
                Dim c_classsettings As New List(Of ClassSetting)
                If classsettings IsNot Nothing AndAlso classsettings.Count > 0 Then
                    For Each classsetting0 In classsettings
                        System.Windows.Forms.Application.DoEvents()

                        Dim c_classsetting As ClassSetting = CType(classsetting0.Clone, ClassSetting)
                        c_classsetting.階層設定ID = -1
                        c_classsetting.杭ID = -1
                        c_classsetting.杭 = Nothing
                        c_classsettings.Add(c_classsetting)
                    Next
                End If

                'for multilayer
                Dim multilayers As List(Of MultilayerData) = mediator.LoadMultilayerData(pile0)
                Dim c_multilayers As New List(Of MultilayerData)
                If multilayers IsNot Nothing AndAlso multilayers.Count > 0 Then
                    For Each multilayer0 In multilayers
                        System.Windows.Forms.Application.DoEvents()

                        Dim c_multilayer As MultilayerData = CType(multilayer0.Clone, MultilayerData)
                        c_multilayer.多層ID = -1
                        c_multilayer.杭ID = -1
                        c_multilayer.杭 = Nothing
                        c_multilayers.Add(c_multilayer)
                    Next
                End If

                '変換した各データを格納する.
                Dim pile_result As New PileAndResults(
                    c_pile, c_results, c_section, c_classes, c_columnar, c_classsettings, c_multilayers)

                ' Each entry bundles one cloned pile with all its cloned child records for the
                ' single StoreToDatabase call below.
                sample.PilesAndResults.Add(pile_result)
            Next
        End If

        '書き込む
        Return mediator.StoreToDatabase(sample, onSavingData)
    End Function

    '自分の内容を別の現場へ全く同じ形で移し変える.元々あったデータは削除する
    Public Function MergeSelfIntoOtherToDatabase(targetField As Field,
                                                 Optional onSavingData As DataMediator.OnSavingData = Nothing) As Boolean
        Dim result As Boolean = False

        ' Unlike CopySelfToDatabase, this stores the target Field object as given and relinks this
        ' site's loaded piles to it instead of cloning them.
        Dim mediator As DataMediator = DataMediator.GetObject

        Dim sample As New StoreDataEntry
        sample.Field = targetField

        'for pile
        Dim piles As List(Of Pile) = mediator.LoadPiles(Me)
        ' With no piles, nothing is stored or deleted and the method returns False.
        If piles IsNot Nothing AndAlso piles.Count > 0 Then

            For Each pile0 As Pile In piles
                System.Windows.Forms.Application.DoEvents()

                'ターゲットで塗り替える
                pile0.現場ID = targetField.現場ID
                pile0.現場 = targetField

                '変換した各データを格納する.
                Dim pile_result As New PileAndResults(
                    pile0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                sample.PilesAndResults.Add(pile_result)
            Next

            '書き込む
            result = mediator.StoreToDatabase(sample, onSavingData)
            ' This site is deleted only after the store succeeds, so a failed store leaves the
            ' original site in the database; the delete result becomes the return value.
            If result = True Then
                Dim fields As New List(Of Field)
                fields.Add(Me)
                result = mediator.DeleteFields(fields, onSavingData)
            End If
        End If

        Return result
    End Function


    '移し
    Public Class MovePileKeyT
        ''' <summary>
        ''' A pile is identified by this pair, compared after trimming on both sides.
        ''' </summary>
        Public 号棟 As String = ""
        Public 杭番 As String = ""
    End Class
    ''' <summary>
    ''' Moves only the piles of this site whose trimmed 号棟 and 杭番 both equal one entry in
    ''' movePileKeys; unmatched piles stay, and this site is never deleted.
    ''' </summary>
    Public Function MoveSelfPileIntoOtherToDatabase(targetField As Field, movePileKeys As List(Of MovePileKeyT),
                                                    Optional onSavingData As DataMediator.OnSavingData = Nothing) As Boolean
        Dim result As Boolean = False

        Dim mediator As DataMediator = DataMediator.GetObject

        Dim sample As New StoreDataEntry
        sample.Field = targetField

        'for pile
        Dim piles As List(Of Pile) = mediator.LoadPiles(Me)
        ' When this site has no piles, nothing is stored and False is returned; when piles exist
        ' but none match, StoreToDatabase is still called with the target and an empty pile list.
        If piles IsNot Nothing AndAlso piles.Count > 0 Then

            For Each pile0 As Pile In piles
                Dim shouldMove As Boolean = False
                For Each movePileKey In movePileKeys
                    System.Windows.Forms.Application.DoEvents()

                    ' The first matching key ends the search, so duplicate keys have no further
                    ' effect.
                    If pile0.号棟.Trim = movePileKey.号棟.Trim AndAlso pile0.杭番.Trim = movePileKey.杭番.Trim Then
                        shouldMove = True
                        Exit For
                    End If
                Next

                If shouldMove Then

                    'ターゲットで塗り替える
                    pile0.現場ID = targetField.現場ID
                    pile0.現場 = targetField

                    '変換した各データを格納する.
                    Dim pile_result As New PileAndResults(
                        pile0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                    sample.PilesAndResults.Add(pile_result)
                End If
            Next

            '書き込む
            result = mediator.StoreToDatabase(sample, onSavingData)
        End If

        ' Returns StoreToDatabase's result, or False when no piles were loaded.
        Return result
    End Function

End Class
