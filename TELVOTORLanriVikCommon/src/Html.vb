''' <summary>
''' A small HTML reader. HtmlParser walks a Scanner over the text and builds, recursively, a tree of
''' HtmlNode objects whose Values are HtmlTag objects. Each HtmlTag splits the text between angle
''' brackets into a name and HtmlAttr entries. HtmlAttr.Parse reads those entries one at a time from
''' a Scanner over that tag text. The text after a start tag, up to the next '&lt;', becomes the
''' tag's Data.
''' </summary>
Public Class HtmlAttr
    Private m_name As String = ""
    Private m_value As String = ""
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property

    Public Property Value() As String
        Get
            Return m_value
        End Get
        Set(ByVal value As String)
            m_value = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the name up to '=' and trims it, then reads the value up to the next whitespace. For
    ''' example, " href=a.html x=1" gives name "href" and value "a.html", leaving the scanner at the
    ''' space. Quotes are kept, and a space ends the value, so title="a b" gives the value "a with
    ''' its quote. Without any '=' before the end, only the name is set and the value stays empty.
    ''' </summary>
    Public Shared Function Parse(ByVal stream As Scanner) As HtmlAttr
        Dim attr As New HtmlAttr
        stream.SkipSpace()
        ' The loop makes at most two passes: one for the name and one for the value.
        Do While True
            If stream.GetCurChar = "=" Then
                stream.Proceed()
                stream.SkipSpace()
                Dim buf As New System.Text.StringBuilder
                Do While stream.IsSpace = False AndAlso stream.Eof = False
                    buf.Append(stream.GetCurCharAndProceed)
                Loop
                attr.Value = buf.ToString
                Exit Do
            Else
                Dim buf As New System.Text.StringBuilder
                Do While stream.GetCurChar <> "=" AndAlso stream.Eof = False
                    buf.Append(stream.GetCurCharAndProceed)
                Loop
                attr.Name = buf.ToString.Trim
                If stream.Eof Then
                    Exit Do
                End If
            End If
        Loop

        Return attr
    End Function
End Class

Public Class HtmlTag


    Private m_name As String = ""
    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal value As String)
            m_name = value
        End Set
    End Property

    Private m_attrs As New List(Of HtmlAttr)
    Public ReadOnly Property Attrs() As List(Of HtmlAttr)
        Get
            Return m_attrs
        End Get
    End Property

    Private m_data As String = ""
    Public Property Data() As String
        Get
            Return m_data
        End Get
        Set(ByVal value As String)
            m_data = value
        End Set
    End Property

    ''' <summary>
    ''' str is the text between '&lt;' and '&gt;'. For example, "img src=a.png" gives Name "img" and
    ''' one attribute. Attributes are parsed until str runs out.
    ''' </summary>
    Public Sub New(ByVal str As String)
        m_name = ""
        m_attrs.Clear()

        Dim buf As New System.Text.StringBuilder
        Dim scan As New Scanner(str)
        Do While scan.Eof = False AndAlso scan.IsSpace = False
            buf.Append(scan.GetCurCharAndProceed)
        Loop
        Me.m_name = buf.ToString

        scan.SkipSpace()
        Do While scan.Eof = False
            Dim attr As HtmlAttr = HtmlAttr.Parse(scan)
            Me.m_attrs.Add(attr)
        Loop

    End Sub
End Class

Public Class HtmlNode
    Inherits MultiTree

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Searches only direct children and returns the first one whose trimmed tag name equals name,
    ''' or Nothing if none does.
    ''' </summary>
    Public Function GetNode(ByVal name As String) As HtmlNode
        Dim result As HtmlNode = Nothing
        For Each child As HtmlNode In Me.m_children
            If CType(child.Value, HtmlTag).Name.Trim = name Then
                result = child
                Exit For
            End If
        Next

        Return result
    End Function

    Public Function GetName() As String
        Dim result As String = CType(Me.Value, HtmlTag).Name
        Return result
    End Function

    Public Function GetData() As String
        Dim result As String = CType(Me.Value, HtmlTag).Data
        Return result
    End Function

    Public Function GetAttrs() As List(Of HtmlAttr)
        Dim result As List(Of HtmlAttr) = CType(Me.Value, HtmlTag).Attrs
        Return result
    End Function

End Class

Public Class HtmlParser


    ''' <summary>
    ''' For "&lt;a&gt;x&lt;b&gt;y&lt;/b&gt;z&lt;/a&gt;", this gives node a with Data "x" and one
    ''' child, b, with Data "y". If the scanner is not at an opening tag, the node comes back with
    ''' Value Nothing.
    ''' </summary>
    Private Function _parse_rec(ByVal stream As Scanner) As HtmlNode

        Dim now As New HtmlNode
        stream.SkipSpace()
        If stream.GetCurChar = "<" AndAlso stream.GetCurChar(1) <> "/" Then
            stream.Proceed()
            Dim b As New System.Text.StringBuilder
            Do While stream.Eof = False AndAlso stream.GetCurChar <> ">"
                b.Append(stream.GetCurCharAndProceed)
            Loop
            ' This skips the '>'. At end of input the index only moves further past the end, which
            ' the Scanner tolerates.
            stream.Proceed()
            Dim b2 As New System.Text.StringBuilder
            Do While stream.Eof = False AndAlso stream.GetCurChar <> "<"
                b2.Append(stream.GetCurCharAndProceed)
            Loop
            Dim htmltag As New HtmlTag(b.ToString)
            htmltag.Data = b2.ToString

            now.Value = htmltag
            ' After each child, text up to the next '<' is skipped. Only the text before the first
            ' child is kept as Data; the "z" in the example above is dropped.
            Do While stream.GetCurChar = "<" AndAlso stream.GetCurChar(1) <> "/"
                now.Children.Add(_parse_rec(stream))
                Do While stream.Eof = False AndAlso stream.GetCurChar <> "<"
                    stream.Proceed()
                Loop
            Loop
            ' The closing tag is skipped through its '>' without checking that its name matches
            ' the opening tag.
            If stream.GetCurChar = "<" AndAlso stream.GetCurChar(1) = "/" Then
                stream.Proceed()
                stream.Proceed()
                Do While stream.Eof = False AndAlso stream.GetCurChar <> ">"
                    stream.Proceed()
                Loop
                stream.Proceed()
            End If
            stream.SkipSpace()
        End If

        Return now
    End Function
    ''' <summary>
    ''' Only the first top-level element is returned; anything after it is ignored.
    ''' </summary>
    Public Function Parse(ByVal text As String) As HtmlNode
        Dim scan As New Scanner(text)

        Return _parse_rec(scan)
    End Function


    '-----[テスト用関数群]-----
    Private Function _tree_representation_traverse(ByVal owner As HtmlNode) As String
        Dim result As String = ""
        ' Rebuilds markup from the tree. Attributes are joined as name=value with no separators
        ' between them. A node whose Value is Nothing contributes only its children.
        Dim tag As HtmlTag = CType(owner.Value, HtmlTag)
        If tag IsNot Nothing Then
            result += "<" + tag.Name
            For Each attr As HtmlAttr In tag.Attrs
                result += attr.Name + "=" + attr.Value
            Next
            result += ">" + tag.Data
        End If

        For Each child As HtmlNode In owner.Children
            result += _tree_representation_traverse(child)
        Next
        If tag IsNot Nothing Then
            result += "</" + tag.Name + ">"
        End If

        Return result
    End Function

    Public Function TreeRepresentationTraverse(ByVal tree As HtmlNode) As String
        Return _tree_representation_traverse(tree)
    End Function

End Class
