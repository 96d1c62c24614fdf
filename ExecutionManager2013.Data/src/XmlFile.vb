' Base for settings classes stored as a small XML file: the root element EM2013, one top element
' named by the subclass, and one child element per public field. Save calls createPair, which
' reflects over the subclass's public fields to build name/value strings. Load reads the child
' elements into m_dictionary and passes it to loadFromPair, which parses each value back according
' to its field type. The two methods must agree on formats, such as Color stored as an ARGB
' integer and enums stored as their integer value. Subclasses can override either method for
' fields these conversions do not handle.
Imports TELVOTOR.LanriVik.Control
Imports System.IO

Public MustInherit Class XmlFile

    ''' <summary>
    ''' Load and Save both use this root name.
    ''' </summary>
    Protected m_rootNode As String = "EM2013"
    Protected m_topNode As String
    Protected m_fileName As String  'デフォルトのファイル名
    Protected m_defaultFolder As String 'デフォルトのフォルダ、これは通常固定
    ''' <summary>
    ''' Set by Load whenever the file exists, even if the expected nodes are missing.
    ''' </summary>
    Protected _filenameLoaded As String
    ''' <summary>
    ''' Stays Nothing until Load finds the top node; Loaded reports on this.
    ''' </summary>
    Protected m_dictionary As Dictionary(Of String, String) = Nothing

    Sub New(topNode As String, fileName As String, defaultFolder As String)
        m_topNode = topNode
        m_fileName = fileName
        m_defaultFolder = defaultFolder
    End Sub

    Public Function GetFileName() As String
        Return m_fileName
    End Function

    Public Function GetDefaultFilePath() As String
        Return Path.Combine(m_defaultFolder, m_fileName)
    End Function

    ''' <summary>
    ''' GetFields with no flags returns only public fields. Fields with no matching key keep their
    ''' current values, and keys with no matching field are ignored. Each field has its own Try, so
    ''' one bad value shows a message and the remaining fields still load.
    ''' </summary>
    Protected Overridable Sub loadFromPair(dic As Dictionary(Of String, String))
        Dim lst = Me.GetType.GetFields()
        For Each fld As Reflection.FieldInfo In lst
            If dic.ContainsKey(fld.Name) Then
                Dim val As String = dic.Item(fld.Name)
                Try
                    If fld.FieldType Is GetType(Boolean) Then
                        fld.SetValue(Me, Boolean.Parse(val))
                    ElseIf fld.FieldType Is GetType(Integer) Then
                        fld.SetValue(Me, Integer.Parse(val))
                    ElseIf fld.FieldType Is GetType(Decimal) Then
                        fld.SetValue(Me, Decimal.Parse(val))
                    ElseIf fld.FieldType Is GetType(Color) Then
                        ' Reverses ToArgb; for example, -65536 gives opaque red.
                        fld.SetValue(Me, Color.FromArgb(Integer.Parse(val)))
                    ElseIf fld.FieldType Is GetType(Font) Then
                        fld.SetValue(Me, FontSerializer.StringToFont(val))
                    ElseIf fld.FieldType Is GetType(Array) OrElse fld.FieldType Is GetType(String()) Then
                        ' Splitting on commas means an element that contains a comma comes back as
                        ' extra elements.
                        fld.SetValue(Me, val.Split(","))
                    ElseIf fld.FieldType Is GetType(String) Then
                        fld.SetValue(Me, val)
                    ElseIf fld.FieldType.BaseType Is GetType(System.Enum) Then
                        ' Enums are recognized by their base type and rebuilt from the integer
                        ' that createPair writes.
                        fld.SetValue(Me, [Enum].ToObject(fld.FieldType, Integer.Parse(val)))
                    End If
                Catch ex As Exception
                    ExtMessageBox.Show(ex.Message)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Public fields of any type not listed here raise a MsgBox and are left out. A Nothing String
    ''' field makes ToString throw, and because Save has no Try, the exception reaches Save's
    ''' caller.
    ''' </summary>
    Protected Overridable Function createPair() As Dictionary(Of String, String)
        Dim dic As New Dictionary(Of String, String)
        Dim lst = Me.GetType.GetFields()
        For Each fld As Reflection.FieldInfo In lst
            If fld.FieldType Is GetType(Boolean) Then
                dic.Add(fld.Name, fld.GetValue(Me).ToString)
            ElseIf fld.FieldType Is GetType(Integer) Then
                dic.Add(fld.Name, fld.GetValue(Me).ToString)
            ElseIf fld.FieldType Is GetType(Decimal) Then
                dic.Add(fld.Name, fld.GetValue(Me).ToString)
            ElseIf fld.FieldType Is GetType(Color) Then
                dic.Add(fld.Name, fld.GetValue(Me).ToArgb.ToString)
            ElseIf fld.FieldType Is GetType(Font) Then
                dic.Add(fld.Name, FontSerializer.FontToString(fld.GetValue(Me)))
            ElseIf fld.FieldType Is GetType(String) Then
                dic.Add(fld.Name, fld.GetValue(Me).ToString)
            ElseIf fld.FieldType Is GetType(Array) OrElse fld.FieldType Is GetType(String()) Then
                ' Joins the elements with commas, so {"a","b","c"} becomes "a,b,c". An empty array
                ' becomes "", which loadFromPair splits back into one empty element.
                Dim a As Array = fld.GetValue(Me)
                Dim sb As New Text.StringBuilder
                For Each val As Object In a
                    If sb.Length = 0 Then
                        sb.Append(val)
                    Else
                        sb.Append("," + val.ToString)
                    End If
                Next
                dic.Add(fld.Name, sb.ToString)
            ElseIf fld.FieldType.BaseType Is GetType(System.Enum) Then
                dic.Add(fld.Name, CInt(fld.GetValue(Me)).ToString)
            Else
                MsgBox(fld.FieldType.ToString)
            End If
        Next
        Return dic
    End Function

    Public Function GetFileNameLoaded() As String
        Return _filenameLoaded
    End Function

    Public ReadOnly Property Loaded As Boolean
        Get
            Return m_dictionary IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' A missing file counts as success: defaults are kept and Loaded stays False. An existing file
    ''' without the root or top node returns False. Exceptions, including invalid XML, are shown and
    ''' also return False.
    ''' </summary>
    Public Overridable Function Load(fn As String) As Boolean
        Dim bSuccess As Boolean = False
        Try
            If File.Exists(fn) Then
                Dim doc As New Xml.XmlDocument
                doc.Load(fn)
                Dim nodeRoot As Xml.XmlNode = doc.SelectSingleNode(m_rootNode)
                If nodeRoot IsNot Nothing Then
                    Dim nodeTop As Xml.XmlNode = nodeRoot.SelectSingleNode(m_topNode)
                    If nodeTop IsNot Nothing Then
                        m_dictionary = New Dictionary(Of String, String)
                        For Each node As Xml.XmlNode In nodeTop.ChildNodes
                            ' Two child elements with the same name make Add throw, so
                            ' loadFromPair is never called and Load returns False.
                            m_dictionary.Add(node.Name.Trim, node.InnerText.Trim)
                        Next
                        loadFromPair(m_dictionary)
                        bSuccess = True
                    End If
                End If
                _filenameLoaded = fn
            Else
                bSuccess = True
            End If
        Catch ex As Exception
            ExtMessageBox.Show(ex.Message, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return bSuccess
    End Function

    ''' <summary>
    ''' Builds a new document on every call, so only the pairs from createPair end up in the file.
    ''' With no argument, the file is written to GetDefaultFilePath. Exceptions are not caught here.
    ''' </summary>
    Public Overridable Function Save(Optional fn As String = Nothing) As Boolean
        'XMLを新規作成してそれに内容を記録してからファイル保存
        Dim doc As New Xml.XmlDocument
        Dim nodeFirstEM2013 As Xml.XmlNode
        Dim nodeTop As Xml.XmlNode
        Dim nodeFld As Xml.XmlNode

        ' XmlDocument.Save writes the file in the UTF-8 encoding named in this declaration.
        Dim dec As Xml.XmlDeclaration = doc.CreateXmlDeclaration("1.0", "UTF-8", "yes")
        doc.AppendChild(dec)

        nodeFirstEM2013 = doc.CreateNode(Xml.XmlNodeType.Element, m_rootNode, "")
        doc.AppendChild(nodeFirstEM2013)

        'トップフィールドの作成
        nodeTop = doc.CreateNode(Xml.XmlNodeType.Element, m_topNode, "")
        nodeFirstEM2013.AppendChild(nodeTop)

        Dim dic As Dictionary(Of String, String) = createPair()
        For Each kvp In dic
            nodeFld = doc.CreateNode(Xml.XmlNodeType.Element, kvp.Key, "")
            nodeFld.InnerText = kvp.Value
            nodeTop.AppendChild(nodeFld)
        Next
        If fn Is Nothing Then
            fn = GetDefaultFilePath()
        End If
        doc.Save(fn)
        Return True
    End Function

End Class
