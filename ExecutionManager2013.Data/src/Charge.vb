' Holds one 担当者ID and 名前 pair as a Table row and moves it to and from XML. ToXml wraps the base
' class's nodes, then 担当者ID and 名前, in a Charge element. FromXml lets the base class read first
' and then reads the two elements back by the same names.
Option Explicit On
Option Strict On
Imports TELVOTOR.LanriVik.Common
Imports TELVOTOR.LanriVik.Control
Imports System.Data.SQLite
Imports TELVOTOR.LanriVik.Builder


Public NotInheritable Class Charge
    Inherits Table
    Implements ICloneable

    Public 担当者ID As Integer = -1
    ''' <summary>
    ''' 名称
    ''' </summary>
    ''' <remarks></remarks>
    Public 名前 As String = ""

    ''' <summary>
    ''' Builds a new Charge from the two fields declared in this class, so changing one copy
    ''' afterwards leaves the other as it was.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim elm As New Charge

        With Me
            elm.担当者ID = .担当者ID
            elm.名前 = .名前


        End With

        Return elm
    End Function

    Protected Overrides Function _toXmlMyOwn(doc As System.Xml.XmlDocument) As List(Of System.Xml.XmlNode)
        Dim lst As New List(Of Xml.XmlNode)
        lst.AddRange(MyBase._toXmlMyOwn(doc))
        Dim child As Xml.XmlNode
        child = doc.CreateNode(Xml.XmlNodeType.Element, "担当者ID", "")
        child.InnerText = 担当者ID.ToString
        lst.Add(child)


        child = doc.CreateNode(Xml.XmlNodeType.Element, "名前", "")
        child.InnerText = 名前
        lst.Add(child)
        Return lst
    End Function

    Public Overrides Function ToXml(doc As System.Xml.XmlDocument) As System.Xml.XmlNode
        Dim node As System.Xml.XmlNode
        node = doc.CreateNode(System.Xml.XmlNodeType.Element, "Charge", "")
        Dim lst As List(Of System.Xml.XmlNode) = _toXmlMyOwn(doc)
        For Each child As System.Xml.XmlNode In lst
            node.AppendChild(child)
        Next
        Return node
    End Function

    Public Overrides Sub FromXml(owner As System.Xml.XmlNode)

        MyBase.FromXml(owner)
        Dim child As System.Xml.XmlNode = owner.Item("担当者ID")
        ' A missing element keeps the current value, which is -1 on a fresh object. Text that is
        ' not an integer makes Integer.Parse throw.
        If child IsNot Nothing Then 担当者ID = Integer.Parse(child.InnerText)
        child = owner.Item("名前")
        If child IsNot Nothing Then 名前 = child.InnerText
    End Sub
End Class
