' Row classes for three address levels: prefecture, municipality, and town area with postal code.
Imports TELVOTOR.LanriVik.Common

''' <summary>
''' 都道府県
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class AddressLevel1
    Inherits Table

    ''' <summary>
    ''' ID fields start at -1 rather than 0 until a value is assigned.
    ''' </summary>
    Public 都道府県ID As Integer = -1
    Public 都道府県名 As String

    Public Sub New()
    End Sub
End Class

''' <summary>
''' 市区町村
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class AddressLevel2
    Inherits Table

    Public 市区町村ID As Integer = -1
    Public 市区町村名 As String

    Public Sub New()
    End Sub
End Class

''' <summary>
''' 町域
''' </summary>
''' <remarks></remarks>
Public NotInheritable Class AddressLevel3
    Inherits Table

    Public 町域名 As String
    Public 郵便番号 As String

    Public Sub New()
    End Sub
End Class
