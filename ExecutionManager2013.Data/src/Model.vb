' Represents a machine model record, an ID and a name on top of Table's shared fields, and
' round-trips it through XML as a Model element whose children follow the base class nodes.
Imports System.Collections.Generic
Imports System.Xml
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' 機種クラス
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class Model
    Inherits Table
    Implements ICloneable


    Public 機種ID As Integer = -1
    Public 機種名 As String = ""


    ''' <summary>
    ''' Only the two fields declared here are assigned to the new instance.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim ret As New Model

        ret.機種ID = 機種ID
        ret.機種名 = 機種名

        Return ret
    End Function


    Protected Overrides Function _toXmlMyOwn(ByVal doc As Xml.XmlDocument) As List(Of Xml.XmlNode)
        Dim ret As New List(Of Xml.XmlNode)

        ret.AddRange(MyBase._toXmlMyOwn(doc))   'XXX:親クラスの分

        Dim node As Xml.XmlNode
        node = doc.CreateNode(Xml.XmlNodeType.Element, "機種ID", "")
        node.InnerText = 機種ID.ToString()
        ret.Add(node)
        node = doc.CreateNode(Xml.XmlNodeType.Element, "機種名", "")
        node.InnerText = 機種名
        ret.Add(node)

        Return ret
    End Function


    Public Overrides Function ToXml(ByVal doc As Xml.XmlDocument) As Xml.XmlNode
        Dim ret As Xml.XmlNode = doc.CreateNode(Xml.XmlNodeType.Element, "Model", "")

        For Each node As Xml.XmlNode In _toXmlMyOwn(doc)
            ret.AppendChild(node)
        Next

        Return ret
    End Function


    ''' <summary>
    ''' Base fields are read first. Each child is optional, and a missing one keeps the current
    ''' value; 機種ID uses Integer.Parse, so non-numeric text throws a FormatException rather than
    ''' being skipped.
    ''' </summary>
    Public Overrides Sub FromXml(owner As Xml.XmlNode)
        MyBase.FromXml(owner)
        Dim child As Xml.XmlNode = owner.Item("機種ID")
        If child IsNot Nothing Then 機種ID = Integer.Parse(child.InnerText)
        child = owner.Item("機種名")
        If child IsNot Nothing Then 機種名 = child.InnerText
    End Sub
End Class
